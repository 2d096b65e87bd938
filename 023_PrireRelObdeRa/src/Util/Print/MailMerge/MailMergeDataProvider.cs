/*
 * Supplies the lookups a mail-merge print needs to fill fields for a child, its parents, and the
 * class, institution or group it belongs to. Every lookup reads through the static managers in
 * DataManagerFactory, so those must be set before any method here is called. Membership is found
 * through entity relations in which the given id is the slave and the wanted entity type is the
 * master. Activities are filtered by patient, booking type, a status range and a start time from
 * now on, then ordered by ActivityDateSorter. Many lookups return null, or an empty string for the
 * city, when nothing matches or an optional id is unset.
 */
namespace PrireRel.ObdeRa.Util.Print.MailMerge
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.Linq;
    using PrireRel.Data;
    using PrireRel.Data.Filters;
    using PrireRel.Framework;
    using PrireRel.Interfaces;
    using PrireRel.ObdeRa;
    using PrireRel.ObdeRa.Activity.DL;
    using PrireRel.ObdeRa.Child.DL;
    using PrireRel.ObdeRa.Class.DL;
    using PrireRel.ObdeRa.ChildDetails;
    using PrireRel.ObdeRa.ChildDetails.DL;
    using PrireRel.ObdeRa.Data;
    using PrireRel.ObdeRa.Group.DL;
    using PrireRel.ObdeRa.Institution;
    using PrireRel.ObdeRa.Institution.DL;
    using PrireRel.ObdeRa.Parent.DL;
    using PrireRel.ObdeRa.Person.DL;
    using PrireRel.ObdeRa.Print.MailMerge;
    using PrireRel.ObdeRa.Relation.DL;
    using Statics = PrireRel.Framework.Statics;

    /// <summary>
    /// Implements IMailMergeDataProvider with no instance state, so one instance can serve any
    /// number of lookups; every result comes from the shared static managers.
    /// </summary>
    class MailMergeDataProvider : IMailMergeDataProvider
    {
        /// <summary>
        /// Returns the first class whose relation names this child as slave. Relations whose master
        /// id does not load as a class object are skipped, and null comes back when none resolves.
        /// </summary>
        public ClassObject getSchoolClass(ChildObject c)
        {
            DataFilterList fil = new DataFilterList();
            // ChildId is passed as it is here, while the institution and group lookups pass their
            // id converted to a string.
            fil.Add(new SingleFieldFilter("slaveId", c.ChildId));
            fil.Add(new SingleFieldFilter("masterType", EntityType.Class));

            // The order of relations comes from the manager, so when a child has several class
            // relations, the first one that loads wins.
            foreach (EntityRelationObject entityRelation in DataManagerFactory.entityRelationDataManager.GetDataList(fil))
            {
                ClassObject school = (ClassObject) DataManagerFactory.classDataManager.GetObjectByID(entityRelation.MasterId.ToString());
                if (school != null)
                {
                    return school;
                }
            }

            return null;
        }

        /// <summary>
        /// Same relation walk as getSchoolClass, but for any slave id with an institution master;
        /// the first master that loads is returned, else null.
        /// </summary>
        public InstitutionObject getInstitution(Int32 objectId)
        {
            DataFilterList fil = new DataFilterList();
            fil.Add(new SingleFieldFilter("slaveId", objectId.ToString()));
            fil.Add(new SingleFieldFilter("masterType", EntityType.Institution));

            foreach (EntityRelationObject entityRelation in DataManagerFactory.entityRelationDataManager.GetDataList(fil))
            {
                InstitutionObject school = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(entityRelation.MasterId.ToString());
                if (school != null)
                {
                    return school;
                }
            }

            return null;
        }

        /// <summary>
        /// Same relation walk again, with a group master; the first relation whose master loads as
        /// a group decides the result.
        /// </summary>
        public GroupObject getGroup(Int32 objectId)
        {
            DataFilterList fil = new DataFilterList();
            fil.Add(new SingleFieldFilter("slaveId", objectId.ToString()));
            fil.Add(new SingleFieldFilter("masterType", EntityType.Group));

            foreach (EntityRelationObject entityRelation in DataManagerFactory.entityRelationDataManager.GetDataList(fil))
            {
                GroupObject group = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(entityRelation.MasterId.ToString());
                if (group != null)
                {
                    return group;
                }
            }

            return null;
        }

        /// <summary>
        /// Orders activities by StartTime ascending, so the earliest booking sorts to index 0.
        /// List.Sort is not stable, so activities with equal start times may come out in either
        /// order.
        /// </summary>
        private class ActivityDateSorter : IComparer<ActivityObject>
        {
            public int Compare(ActivityObject x, ActivityObject y)
            {
                return x.StartTime.CompareTo(y.StartTime);
            }
        }

        /// <summary>
        /// Returns an array of exactly maxActivityCount slots holding the earliest matching future
        /// bookings for the group, with unused slots left null. It returns null for a null group or
        /// when nothing matches.
        /// </summary>
        public ActivityObject[] getFutureGroupActivities(GroupObject obj, Int32 maxActivityCount)
        {
            if(obj == null)
            {
                return null;
            }

            // Get bookings for the client. Focus is on consultation, consultation behov and in the future.
            DataFilterList fil = new DataFilterList();
            // The group's id is used as the patient id filter value, together with a fixed booking
            // type id.
            fil.Add(new SingleFieldFilter("patientId", obj.GroupId));
            fil.Add(new SingleFieldFilter("bookingTypeId", (600000009).ToString()));
            // Only bookings whose status lies in the 200 to 599 range and whose start time lies
            // between now and the end of 2999 are taken, so past bookings drop out.
            fil.Add(new SingleFieldNumberRangeFilter("status", 200, 599));
            fil.Add(new SingleFieldDateRangeFilter("startTime", DateTime.Now, new DateTime(2999, 12, 31)));

            List<ActivityObject> possibleActivities =
                DataManagerFactory.activityDataManager.GetDataList(fil).ToList<ActivityObject>();

            // An empty result gives null rather than an array of nulls, so callers must handle
            // both shapes.
            if (possibleActivities.Count == 0)
            {
                return null;
            }

            possibleActivities.Sort(new ActivityDateSorter());

            // For example, three matches with maxActivityCount 5 give [a1, a2, a3, null, null],
            // and eight matches with 5 give the five earliest.
            ActivityObject[] activities = new ActivityObject[maxActivityCount];

            // Copying the smaller of the two counts keeps CopyTo from reading past the list or
            // writing past the array.
            int sortLimit = (possibleActivities.Count < maxActivityCount) ? possibleActivities.Count : maxActivityCount;

            possibleActivities.CopyTo(0, activities, 0, sortLimit);

            return activities;
        }

        /// <summary>
        /// Gets next consultation of the child 
        /// </summary>
        /// <param name="c">child which next consultation should be retrieved</param>
        /// <returns>ActivityObject representing next consultation of the child</returns>
        public ActivityObject getNextConsultation(ChildObject c)
        {
            // Both consultation getters delegate to getNextActivityOfType and differ only in the
            // booking type enum value they pass.
            return getNextActivityOfType(c, (int)ActivityObject.BookingType.CHILD_LIFE_INDICATOR_TYPE_NUMBER);
        }

        /// <summary>
        /// Returns the consultation behov for a given child
        /// </summary>
        /// <param name="c">child</param>
        /// <returns>ActivityObject representing next consultation behov of the child</returns>
        public ActivityObject getNextConsultationBehov(ChildObject c)
        {
            return getNextActivityOfType(c, (int)ActivityObject.BookingType.CHILD_LIFE_INDICATOR_TYPE_NUMBER_CONSULTATION_BEHOV);
        }

        /// <summary>
        /// Fetches the child's future bookings of one type, with the same status and date window as
        /// the group query, and returns the one with the earliest start time, or null when none
        /// match.
        /// </summary>
        private ActivityObject getNextActivityOfType(ChildObject c, int bookingTypeId)
        {
            // Get bookings for the client. Focus is on consultation, consultation behov and in the future.
            DataFilterList fil = new DataFilterList();
            fil.Add(new SingleFieldFilter("patientId", c.ChildId));
            fil.Add(new SingleFieldFilter("bookingTypeId", bookingTypeId.ToString()));
            fil.Add(new SingleFieldNumberRangeFilter("status", 200, 599));
            fil.Add(new SingleFieldDateRangeFilter("startTime", DateTime.Now, new DateTime(2999, 12, 31)));

            List<ActivityObject> possibleActivities =
                DataManagerFactory.activityDataManager.GetDataList(fil).ToList<ActivityObject>();

            if (possibleActivities.Count == 0)
            {
                return null;
            }

            possibleActivities.Sort(new ActivityDateSorter());

            return possibleActivities[0];
        }
    
        /// <summary>
        /// Walks the parents related to the child and returns the first whose relation to this
        /// particular child carries the requested role. A parent may list several children, so the
        /// relation's ChildId is checked before the role. Returns null when no parent has that
        /// role.
        /// </summary>
        protected ParentObject lookupParentRole(ChildObject c, Int32 role)
        {
            foreach(ParentObject candidate in RelationHelper.Relations(c.ChildId))
            {
                // Candidates whose category casts to 8 are skipped whatever their role, while a
                // null category is not skipped.
                if (null != candidate.Category && 8 == (int) candidate.Category)
                    continue;

                foreach (ParentChildRelationObject relation in candidate.Children)
                {
                    if (relation.ChildId == c.ChildId)
                    {
                        if (((int)relation.ParentType) == role)
                        {
                            return candidate;
                        }
                    }                    
                }
            }

            return null;
        }

        /// <summary>
        /// The four role getters differ only in the ParentRole value passed, so if two parents
        /// carry the same role, the one RelationHelper lists first is returned.
        /// </summary>
        public ParentObject getFather(ChildObject c)
        {
            return lookupParentRole(c, (int) ParentObject.ParentRole.FATHER);
        }

        public ParentObject getMother(ChildObject c)
        {
            return lookupParentRole(c, (int)ParentObject.ParentRole.MOTHER);
        }

        public ParentObject getGuardian(ChildObject c)
        {
            return lookupParentRole(c, (int)ParentObject.ParentRole.GUARDIAN);
        }

        public ParentObject getCourtOrderedGuardian(ChildObject c)
        {
            return lookupParentRole(c, (int)ParentObject.ParentRole.COURT_ORDERD_GUARDIAN);
        }

        /// <summary>
        /// Returns a three-slot array matching HealthcarePerson1 to 3, with a slot left null when
        /// its id is unset; a null group gives null rather than an array. For example, ids 12,
        /// unset and 40 give [person 12, null, person 40].
        /// </summary>
        public PersonObject[] getGroupHealthcarePersons(GroupObject gObj)
        {
            if(gObj == null)
                return null;

            // At present only three healthcare persons are used
            PersonObject[] healthcarePersons = new PersonObject[3];

            // ToString on a set nullable id gives its digits, which is the string key passed to
            // GetObjectByID.
            if (!gObj.HealthcarePerson1.HasValue)
                healthcarePersons[0] = null;
            else
                healthcarePersons[0] = (PersonObject) DataManagerFactory.personDataManager.GetObjectByID(gObj.HealthcarePerson1.ToString());

            if (!gObj.HealthcarePerson2.HasValue)
                healthcarePersons[1] = null;
            else
                healthcarePersons[1] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(gObj.HealthcarePerson2.ToString());

            if (!gObj.HealthcarePerson3.HasValue)
                healthcarePersons[2] = null;
            else
                healthcarePersons[2] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(gObj.HealthcarePerson3.ToString());

            return healthcarePersons;
        }


        /// <summary>
        /// Same three-slot layout and null handling as getGroupHealthcarePersons, read from the
        /// class instead.
        /// </summary>
        public PersonObject[] getClassHealthcarePersons(ClassObject cObj)
        {
            if (cObj == null)
                return null;

            // At present only three healthcare persons are used
            PersonObject[] healthcarePersons = new PersonObject[3];

            if (!cObj.HealthcarePerson1.HasValue)
                healthcarePersons[0] = null;
            else
                healthcarePersons[0] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(cObj.HealthcarePerson1.ToString());

            if (!cObj.HealthcarePerson2.HasValue)
                healthcarePersons[1] = null;
            else
                healthcarePersons[1] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(cObj.HealthcarePerson2.ToString());

            if (!cObj.HealthcarePerson3.HasValue)
                healthcarePersons[2] = null;
            else
                healthcarePersons[2] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(cObj.HealthcarePerson3.ToString());

            return healthcarePersons;
        }

        /// <summary>
        /// Same again for an institution, so all three entity types give mail-merge fields a fixed
        /// slot per healthcare person.
        /// </summary>
        public PersonObject[] getInstitutionHealthcarePersons(InstitutionObject iObj)
        {
            if (iObj == null)
                return null;

            // At present only three healthcare persons are used
            PersonObject[] healthcarePersons = new PersonObject[3];

            if (!iObj.HealthcarePerson1.HasValue)
                healthcarePersons[0] = null;
            else
                healthcarePersons[0] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(iObj.HealthcarePerson1.ToString());

            if (!iObj.HealthcarePerson2.HasValue)
                healthcarePersons[1] = null;
            else
                healthcarePersons[1] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(iObj.HealthcarePerson2.ToString());

            if (!iObj.HealthcarePerson3.HasValue)
                healthcarePersons[2] = null;
            else
                healthcarePersons[2] = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(iObj.HealthcarePerson3.ToString());

            return healthcarePersons;
        }

        public PersonObject getCurrentUser()
        {
            // Appending an empty string turns the numeric user id into the string key that
            // GetObjectByID takes.
            return (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(Statics.CurrentUser.UserId + "");            
        }

        public PrireRel.General.ClinicObject getMovedFromCountyAddress(ChildObject c)
        {
            ChildDetailsObject childDetails =
                (ChildDetailsObject) DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            if (!childDetails.MovedFromCountyCode.HasValue)
            {
                return null;
            }

            return null;  // at the moment it's not in use.
        }

        /// <summary>
        /// Returns the city for a zip code, or an empty string when the zip is unset or no zip
        /// record matches, so a merge field prints blank instead of receiving null.
        /// </summary>
        public string getZipCity(int? zip)
        {
            if (!zip.HasValue)
                return "";

            PrireRel.General.ZipObject z = (PrireRel.General.ZipObject) DataManagerFactory.zipDataManager.GetObjectByID(zip.Value.ToString());

            if (z == null)
                return "";

            return z.City;
        }

        /// <summary>
        /// Loads the child's local area as a ClinicObject, or returns null when the child has none
        /// set.
        /// </summary>
        public PrireRel.General.ClinicObject getLocalArea(ChildObject c)
        {
            if (!c.localArea.HasValue)
                return null;

            return (PrireRel.General.ClinicObject) DataManagerFactory.localAreaDataManager.GetObjectByID(c.localArea.ToString());
        }

        /// <summary>
        /// Parent overload of the local area lookup, reading LocalArea from the parent with the
        /// same null rule.
        /// </summary>
        public PrireRel.General.ClinicObject getLocalArea(ParentObject p)
        {
            if (!p.LocalArea.HasValue)
                return null;

            return (PrireRel.General.ClinicObject)DataManagerFactory.localAreaDataManager.GetObjectByID(p.LocalArea.ToString());
        }

        /// <summary>
        /// Both district lookups, for child and for parent, return a ChairObject from
        /// districtDataManager, or null when District is unset.
        /// </summary>
        public PrireRel.General.ChairObject getDistrict(ChildObject c)
        {
            if (!c.District.HasValue)
                return null;

            return (PrireRel.General.ChairObject) DataManagerFactory.districtDataManager.GetObjectByID(c.District.ToString());
        }

        /// <summary>
        /// Turns a coded value into display text. The keyword list is fetched by name, and the
        /// value's string form selects the item, so value 3 reads the item keyed "3".
        /// </summary>
        public string getKeywordText(string keyword, int value)
        {
            return DataManagerFactory.keywordManager.GetKeyword(keyword).GetItemText(value.ToString());
        }

        public PrireRel.General.ChairObject getDistrict(ParentObject p)
        {
            if (!p.District.HasValue)
                return null;

            return (PrireRel.General.ChairObject)DataManagerFactory.districtDataManager.GetObjectByID(p.District.ToString());
        }
    }
}
