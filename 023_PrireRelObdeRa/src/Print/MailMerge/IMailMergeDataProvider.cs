/*
 * Declares, with no implementation, the per-record lookups a merge writer can call: related class,
 * institution and group, upcoming bookings, parents by role, staff by place, the current user,
 * area and district data and keyword text. The contract does not say whether a lookup may return
 * null, so callers should not assume a result is present.
 */
using System;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;

namespace PrireRel.ObdeRa.Print.MailMerge
{
    /// <summary>
    /// The lookups MailMergeManager makes while it writes one merge record: the related entities,
    /// parents, staff and future bookings of a child or a parent.
    /// </summary>
    public interface IMailMergeDataProvider
    {
        ClassObject getSchoolClass(ChildObject c);
        /// <summary>
        /// Takes a numeric id rather than an entity object, as getGroup below does.
        /// </summary>
        InstitutionObject getInstitution(Int32 objectId);
        GroupObject getGroup(Int32 objectId);
        ActivityObject[] getFutureGroupActivities(GroupObject obj, Int32 maxActivityCount);
        ActivityObject getNextConsultation(ChildObject c);
        ActivityObject getNextConsultationBehov(ChildObject c);
        ParentObject getFather(ChildObject c);
        ParentObject getMother(ChildObject c);
        ParentObject getGuardian(ChildObject c);
        ParentObject getCourtOrderedGuardian(ChildObject c);
        PersonObject[] getGroupHealthcarePersons(GroupObject gObj);
        PersonObject[] getClassHealthcarePersons(ClassObject cObj);
        PersonObject[] getInstitutionHealthcarePersons(InstitutionObject iObj);
        PersonObject getCurrentUser();
        PrireRel.General.ClinicObject getMovedFromCountyAddress(ChildObject c);
        /// <summary>
        /// The zip is nullable, so an implementation has to decide what a missing zip yields.
        /// </summary>
        string getZipCity(int? zip);
        PrireRel.General.ClinicObject getLocalArea(ChildObject c);
        /// <summary>
        /// The overload is chosen by the argument's compile-time type, child or parent, as with
        /// getDistrict.
        /// </summary>
        PrireRel.General.ClinicObject getLocalArea(ParentObject p);
        PrireRel.General.ChairObject getDistrict(ChildObject c);
        PrireRel.General.ChairObject getDistrict(ParentObject p);
        string getKeywordText(string keyword, int value);
    }
}
