/*
 * Checks that a DentistClinicFilter for clinic 1 excludes a dentist whose clinic relations were
 * never set and includes one whose only relation is to clinic 1.
 */
using System.Collections.Generic;
using NUnit.Framework;
using PrireRel.General;
using PrireRel.General.Dentist;

namespace PrireRel.Tests
{
    [TestFixture]
    public class DentistClinicFilterTests
    {
        [Test]
        public void UserSavedWithoutClinicsIsNotInAnyClinic()
        {
            DentistClinicFilter filter = new DentistClinicFilter(1);

            // A new DentistObject has no relations assigned here, and the filter must return false
            // for it rather than fail.
            Assert.IsFalse(filter.IsIncluded(new DentistObject()));

            DentistObject attached = new DentistObject();
            attached.DentistClinicRelations = new List<DentistClinicRelationObject> { new DentistClinicRelationObject { ClinicId = 1 } };
            Assert.IsTrue(filter.IsIncluded(attached));
        }
    }
}
