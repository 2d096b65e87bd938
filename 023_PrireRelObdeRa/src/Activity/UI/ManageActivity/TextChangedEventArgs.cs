/*
 * Event data carrying one string, stored as given by the constructor and publicly writable
 * afterwards.
 */
namespace PrireRel.ObdeRa.Activity.UI.ManageActivity
{
    public class TextChangedEventArgs : System.EventArgs
    {
        public string Text;

        public TextChangedEventArgs(string text)
        {
            this.Text = text;
        }
    }
}
