/*
 * Every concrete fixture derived from this class inherits a test that asserts ModuleManager has a
 * module named exactly like the fixture's own class. Fixture class names must therefore match UIP
 * module names.
 */
using log4net;
using NUnit.Framework;
using PrireRel.Framework;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    abstract class BaseUIPTest : BaseUnitTest
    {
        [Test]
        public void CheckUIPPresence()
        {
            Log.DebugFormat("CheckUIPPresence on : {0}", this.GetType().Name);
            Assert.IsTrue(ModuleManager.HasModule(this.GetType().Name), "UIP {0} is missing!", this.GetType().Name);
        }

        private static ILog Log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
