/*
 * A contract for a configuration control that has a title, a position, a GUIWatcher and
 * populateMemory.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Config.UI
{
    public interface IConfigControl
    {
        void populateMemory();
        GUIWatcher GUIWatcher { get; }
        string title { get; }
        int position { get; }
    }
}
