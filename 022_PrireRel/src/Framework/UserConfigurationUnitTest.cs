/*
 * Declares an internal class whose only member is an empty constructor.
 */
using System.Windows.Forms;

namespace PrireRel.Framework
{
    class UserConfigurationUnitTest
    {
        public UserConfigurationUnitTest()
        {
        }
    }
}
