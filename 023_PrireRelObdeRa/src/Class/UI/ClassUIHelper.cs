/*
 * Holds the class level -10 that search lists show blank.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Class.UI
{
    public class ClassUIHelper
    {
        public const int UNIONCLASS_CLASS_LEVEL = -10;
    }
}
