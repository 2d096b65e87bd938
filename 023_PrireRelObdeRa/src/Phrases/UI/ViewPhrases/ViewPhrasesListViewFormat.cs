/*
 * Turns one PhraseObject into a list row. For each column header, matched by its lowercased text,
 * it adds a display value and a sort value in column order, then hands both lists to the row.
 */
using System;
using System.Collections.Generic;
using PrireRel.Controls;
using PrireRel.General;
using System.Windows;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases
{
    public class ViewPhrasesListViewFormat : ListViewFormat
    {
        

        public override void Populate(CleverListViewItem CLVI)
        {
            // The row's Tag must hold a PhraseObject, or this cast throws.
            PhraseObject p = (PhraseObject)CLVI.Tag;
            List<string> values = new List<string>();
            List<object> sortValues = new List<object>();
            
            foreach (System.Windows.Forms.ColumnHeader header in ColumnHeaders)
            {
                switch (header.Text.ToLower())
                {
                    case "nr.":
                        
                        values.Add(p.SortOrder.ToString());
                        // Zero-padding to ten digits makes string order match numeric order, and
                        // the appended text breaks ties. For example, 7 gives "0000000007"
                        // followed by the text, which sorts before 12, which gives "0000000012".
                        sortValues.Add(p.SortOrder.ToString("D10") + p.PhraseText);
                        break;
                    case "type":
                        string type;
                        // A phrase tied to either a dentist or a clinic is shown as personal. Only
                        // one with both ids null is shown as shared.
                        if (p.DentistId != null || p.ClinicId != null)
                        {
                            type = "Personlig";
                        }
                        else
                        {
                            type = "Fælles";
                        }
                        values.Add(type);
                        sortValues.Add(type);
                        break;
                    case "frase":
                        // Shows at most the first 100 characters, while sorting still uses the
                        // full text.
                        values.Add(p.PhraseText.Length > 100 ? p.PhraseText.Substring(0,100) : p.PhraseText);
                        sortValues.Add( p.PhraseText);
                        break;
                    default:
                        // An unrecognised header still gets a placeholder, so the value and sort
                        // lists stay the same length as the columns.
                        values.Add("?");
                        sortValues.Add("?");
                        break;
                }
            }
            

            CLVI.Populate(values, sortValues);
        }
       
    }
}
