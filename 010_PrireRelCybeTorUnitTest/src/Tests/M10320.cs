/*
 * Empty NUnit fixture on BaseUIPTest; it declares no test methods itself.
 */
using NUnit.Framework;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class M10320 : BaseUIPTest
    {
    }
}
