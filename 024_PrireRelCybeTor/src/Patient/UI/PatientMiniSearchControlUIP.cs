/*
 * A function host with no members of its own beyond BlankContextUIPBase.
 */
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Patient.UI
{
    internal class PatientMiniSearchControlUIP : BlankContextUIPBase
    {
        public PatientMiniSearchControlUIP() : base() { }
    }
}
