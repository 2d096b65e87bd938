/*
 * NUnit fixture for the invoice data objects: the shared generic data-object check runs on
 * InvoiceObject and InvoiceItemObject. Further tests pin down how InvoiceItemObject.ItemId behaves
 * when its key is unset or holds a non-numeric value.
 */
using log4net;
using System;
using System.Reflection;
using NUnit.Framework;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.UnitTest;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class Invoice : BaseUnitTest
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        [Test]
        public void CheckInvoiceObject()
        {
            DataUnitTest.GenericDataObjectTest(typeof (InvoiceObject));
        }

        [Test]
        public void CheckInvoiceItemObject()
        {
            DataUnitTest.GenericDataObjectTest(typeof (InvoiceItemObject));
        }

        [Test]
        public void CheckInvoiceDanmarkGrp()
        {
            // Assigning null and reading it back requires DanmarkGrp to accept null without
            // throwing.
            InvoiceObject io = new InvoiceObject();
            io.DanmarkGrp = null;
            Assert.IsNull(io.DanmarkGrp,"DanmarkGrp shall cause null reference error");
         
        }

        [Test]
        public void InvoiceObjectTest()
        {
            DataUnitTest.GenericDataObjectTest(typeof(InvoiceObject));
        }

        /// <summary>
        /// This method verify that there is no value for ItemId when the object is new.
        /// </summary>
        [Test]
        public void InvoiceItemObjectDoNotAccessKeyOnNewObjectTest()
        {
            InvoiceItemObject iio = new InvoiceItemObject();

            // Reading ItemId on a fresh object must throw NullReferenceException, so the key has
            // to be set before it is read.
            Assert.Throws<NullReferenceException>(() => { var x = iio.ItemId; });
        }

        [Test]
        public void InvoiceItemObjectDoNotSpecialHandleInvalidKeyJustFailTest()
        {
            InvoiceItemObject iio = new InvoiceItemObject();

            // A string stored under the "itemId" key makes the getter's cast fail, and the test
            // requires that failure rather than any fallback value.
            iio.Items["itemId"] = "abe";

            Assert.Throws<InvalidCastException>(() => { var x = iio.ItemId; });
        }
    }
}
