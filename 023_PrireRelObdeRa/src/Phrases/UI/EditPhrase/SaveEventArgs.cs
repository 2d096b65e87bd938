/*
 * Carries the text and sort value that the Save handler writes into the phrase.
 */
using System;

namespace PrireRel.ObdeRa.Phrases.UI.EditPhrase
{
    public class SaveEventArgs : EventArgs
    {
        public string Text;

        public int Sort;

        public SaveEventArgs(string text, int sort)
        {
            Text = text;
            Sort = sort;
        }
    }
}
