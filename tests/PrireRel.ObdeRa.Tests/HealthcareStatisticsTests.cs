using System;
using System.Linq;
using NUnit.Framework;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.BM.ChildStatistic;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.TemporaryCprNumber;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Runs against the application-server stand-in (stubs/AppServer) that .ci/run starts with its
    /// seed user admin/admin; APPSERVER_URL names another address.
    /// </summary>
    [TestFixture]
    public class HealthcareStatisticsTests
    {
        [Test]
        public void HomeVisitOfAStoredChildIsCountedAtItsAgeInTheActivityStatistics()
        {
            ClientLogin.LoadConfiguration();
            // As the client's start does: a new activity takes the default clinic of these settings.
            Configuration.Statics.TMCGeneralConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            ClientLogin.LogIn();
            DateTime born = new DateTime(2026, 2, 23);

            ChildObject child = new ChildObject();
            child.Cpr = new CprGenerator().Generate(born.ToString("ddMMyy"), true);
            child.FirstName = "Sara";
            child.LastName = "Statistik" + Guid.NewGuid().ToString("N").Substring(0, 8);
            child.Archived = false;
            child.Passive = false;
            child.Gender = 1;
            child.AddressProtection = false;
            child.IsPhoneNumberSecret = false;
            child.HasNemSMS = false;
            child.HasDigitalPost = false;
            child.localArea = 1;
            child.primaryAddress = "Skolevej 7";
            child.PrimaryPhone = "22334455";
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            int before = HealthcareStatistics(born).Homevisit0;

            // A home visit (the activity type the client names 600000001) that took place (Mødt).
            ActivityObject visit = new ActivityObject();
            visit.ChildId = child.ChildId;
            visit.TypeId = 600000001;
            visit.StatusId = BookingObject.STATUS_ARRIVED;
            visit.StartTime = born.AddMonths(2).AddHours(10);
            visit.EndTime = visit.StartTime.AddHours(1);
            visit.PrimarySpecialistId = PrireRel.Framework.Statics.TMCUser.UserId;
            DataManagerFactory.activityDataManager.Create(visit);

            // The activity list (Adresse, Tlf.) shows the child's address and phone as they are
            // now, also after the list has cached the activity.
            SingleFieldFilter ofChild = new SingleFieldFilter(BookingObject.ITEM_PATIENT_ID, child.ChildId);
            DataManagerFactory.activityDataManager.GetDataList(ofChild);
            child.primaryAddress = "Havnegade 12";
            DataManagerFactory.childDataManager.Update(child);
            DataManagerFactory.activityDataManager.ClearCriteriaCache(); // the data timeout has passed
            ActivityObject listed = DataManagerFactory.activityDataManager.GetDataList(ofChild).ToList<ActivityObject>().Single();
            Assert.AreEqual("Havnegade 12", listed.EntityAddress);
            Assert.AreEqual("22334455", listed.EntityPhone);

            ChildStatisticResult after = HealthcareStatistics(born);
            Assert.AreEqual(before + 1, after.Homevisit0);
            Assert.AreEqual(0, after.Homevisit1);
        }

        /// <summary>
        /// F1504's "Dan rapport" read of all thirty procedures, for the children born on the day.
        /// </summary>
        private static ChildStatisticResult HealthcareStatistics(DateTime born)
        {
            return (ChildStatisticResult)typeof(ChildStatisticResult).Assembly.GetType("PrireRel.ObdeRa.Child.BM.ChildStatistic.ChildStatisticBusinessManager")
                .GetMethod("GetChildStatisticResult", new[] { typeof(int?), typeof(int?), typeof(int?), typeof(DateTime?), typeof(DateTime?) })
                .Invoke(null, new object[] { null, null, null, born, born });
        }
    }
}
