using NUnit.Framework;
using PrireRel.Controls;

namespace PrireRel.Tests
{
    [TestFixture]
    public class ValidatorsTests
    {
        [Test]
        public void CprNumberIsCheckedByModulus11WithOrWithoutDash()
        {
            Assert.IsTrue(Validators.IsValidCPR("070761-4285"));
            Assert.IsTrue(Validators.IsValidCPR("0707614285"));
            Assert.IsFalse(Validators.IsValidCPR("070761-4286"), "check digit off by one");
            Assert.IsFalse(Validators.IsValidCPR("0707614"), "too short");
            Assert.IsFalse(Validators.IsValidCPR("07076-14285"), "dash in the wrong place");
        }
    }
}
