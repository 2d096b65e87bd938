/*
 * Declares the enumMode values. All is 0 and None is 6, since the members take default sequential
 * numbers in the order shown.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa;
using PrireRel;
using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.Data;
using ActivityDL = PrireRel.ObdeRa.Activity.DL;
using MetaView = PrireRel.ObdeRa.Administration;
namespace PrireRel.ObdeRa.Activity.UI.ManageActivity
{
    public enum enumMode
    {
        All,
        Child,
        Group,
        Class,
        Institution,
        Parent,
        None
    }
}
