/*
 * Sorts a child into one of four age groups by comparing the birth date with a reference moment.
 * That group then picks which nullable custody flag on the child's details decides whether the
 * mother or the father has custody. The parameterless variants pass DateTime.Now to the At
 * variants, which hold the logic. A separate check walks the child's mothers and then fathers, and
 * reports whether one of them lives at the child's primary zip and address while having address
 * protection set.
 */
using System;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.BM
{
    public static class ChildHelper
    {
        public static AgeGroups AgeGroup(ChildObject childObject)
        {
            return ChildHelper.AgeGroupAt(childObject, DateTime.Now);
        }

        /// <summary>
        /// Bands are tested from youngest up and the first match wins: a birth date later than one
        /// year before when gives Zero, later than five years before gives Five, later than
        /// fourteen years before gives PreSchool, and anything else gives PostSchool. Because the
        /// tests use &gt;, a child born exactly one year before when is already Five, and one born
        /// exactly fourteen years before is PostSchool. The full DateTime is compared, so the time
        /// of day in when counts.
        /// </summary>
        public static AgeGroups AgeGroupAt(ChildObject childObject, DateTime when)
        {
            if (childObject.BirthDay > when.AddYears(-1))
            {
                return AgeGroups.Zero;
            }
            if (childObject.BirthDay > when.AddYears(-5))
            {
                return AgeGroups.Five;
            }
            if (childObject.BirthDay > when.AddYears(-14))
            {
                return AgeGroups.PreSchool;
            }
            return AgeGroups.PostSchool;
        }

        public static bool MotherHasCustody(ChildObject childObject, ChildDetailsObject childDetailsObject)
        {
            return ChildHelper.MotherHasCustodyAt(childObject, childDetailsObject, DateTime.Now);
        }

        /// <summary>
        /// Only the flag for the group the child is in at atDate is consulted, and a null flag
        /// counts as false, so with no recorded answer the result is false. Example: a child three
        /// years old at atDate is in Five, so only AuthorityMotherFive decides.
        /// </summary>
        public static bool MotherHasCustodyAt(ChildObject childObject, ChildDetailsObject childDetailsObject, DateTime atDate)
        {
            if (ChildHelper.AgeGroupAt(childObject, atDate) == AgeGroups.Zero)
            {
                if (childDetailsObject.AuthorityMotherZero.HasValue && childDetailsObject.AuthorityMotherZero.Value)
                {
                    return true;
                }
            }
            if (ChildHelper.AgeGroupAt(childObject, atDate) == AgeGroups.Five)
            {
                if (childDetailsObject.AuthorityMotherFive.HasValue && childDetailsObject.AuthorityMotherFive.Value)
                {
                    return true;
                }
            }
            if (AgeGroupAt(childObject, atDate) == AgeGroups.PreSchool)
            {
                if (childDetailsObject.AuthorityMotherPreSchool.HasValue && childDetailsObject.AuthorityMotherPreSchool.Value)
                {
                    return true;
                }
            }
            if (AgeGroupAt(childObject, atDate) == AgeGroups.PostSchool)
            {
                if (childDetailsObject.AuthorityMotherPostSchool.HasValue && childDetailsObject.AuthorityMotherPostSchool.Value)
                {
                    return true;
                }
            }
            return false;
        }

        public static bool FatherHasCustody(ChildObject childObject, ChildDetailsObject childDetailsObject)
        {
            return ChildHelper.FatherHasCustodyAt(childObject, childDetailsObject, DateTime.Now);
        }

        /// <summary>
        /// Mirrors the mother check with the father's four flags, so the two answers are
        /// independent and may both be true or both be false.
        /// </summary>
        public static bool FatherHasCustodyAt(ChildObject childObject, ChildDetailsObject childDetailsObject, DateTime atDate)
        {
            if (ChildHelper.AgeGroupAt(childObject, atDate) == AgeGroups.Zero)
            {
                if (childDetailsObject.AuthorityFatherZero.HasValue && childDetailsObject.AuthorityFatherZero.Value)
                {
                    return true;
                }
            }
            if (ChildHelper.AgeGroupAt(childObject, atDate) == AgeGroups.Five)
            {
                if (childDetailsObject.AuthorityFatherFive.HasValue && childDetailsObject.AuthorityFatherFive.Value)
                {
                    return true;
                }
            }
            if (AgeGroupAt(childObject, atDate) == AgeGroups.PreSchool)
            {
                if (childDetailsObject.AuthorityFatherPreSchool.HasValue && childDetailsObject.AuthorityFatherPreSchool.Value)
                {
                    return true;
                }
            }
            if (AgeGroupAt(childObject, atDate) == AgeGroups.PostSchool)
            {
                if (childDetailsObject.AuthorityFatherPostSchool.HasValue && childDetailsObject.AuthorityFatherPostSchool.Value)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Mothers are checked before fathers and the first match returns true; with no parents
        /// related to ChildId the result is false.
        /// </summary>
        public static bool IsAnyParentAddressSameAndSecret(ChildObject childObject)
        {
            foreach (ParentObject mom in RelationHelper.Mothers(childObject.ChildId))
            {
                if (ChildHelper.HasSameAddress(childObject, mom) && mom.AddressProtection)
                {
                    return true;
                }
            }
            foreach (ParentObject dad in RelationHelper.Fathers(childObject.ChildId))
            {
                if (ChildHelper.HasSameAddress(childObject, dad) && dad.AddressProtection)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Both zip and address must be equal by ==; nothing here trims or normalises them.
        /// </summary>
        private static bool HasSameAddress(ChildObject childObject, ParentObject parentObject)
        {
            return childObject.primaryZipCode == parentObject.Zip && childObject.primaryAddress == parentObject.Address;
        }
    }
}
