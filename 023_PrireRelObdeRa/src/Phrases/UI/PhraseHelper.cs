using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Phrases.UI
{
    /// <summary>
    /// A static class implementing phrase-related
    /// helper functions.
    /// </summary>
    public static class PhraseHelper
    {
        /// <summary>
        /// Caches the shared category id for the whole process after the first lookup or create, so
        /// the database is hit only once.
        /// </summary>
        private static int? sharedPhraseCategoryId;

        /// <summary>
        /// Pastes the specified phrase into a given TextBox
        /// at its current cursor position including lineshift.
        /// </summary>
        /// <param name="textBox">The TextBox to write into.</param>
        /// <param name="phrase">The phrase to paste.</param>
        public static void PasteIntoTextBox(TextBox textBox, string phrase)
        {
            // The new caret lands just after the inserted text: phrase length, one space and the
            // newline. For example, with the caret at 5, a 10-character phrase and a two-character
            // newline, the caret ends at 18.
            int newSelectionStart = textBox.SelectionStart + phrase.Length + 1 + System.Environment.NewLine.Length;

            // The position is read again before the Text assignment, because assigning Text can
            // move the caret.
            textBox.Text = textBox.Text.Insert(textBox.SelectionStart, phrase + " " + System.Environment.NewLine);
            textBox.SelectionStart = newSelectionStart;
        }

        /// <summary>
        /// Pastes the specified PhraseObject into a given TextBox
        /// at its current cursor position including lineshift.
        /// </summary>
        /// <param name="textBox">The TextBox to write into.</param>
        /// <param name="phrase">The PhraseObject to paste.</param>
        public static void PasteIntoTextBox(TextBox textBox, PhraseObject phrase)
        {
            PasteIntoTextBox(textBox, phrase.PhraseText);
        }

        /// <summary>
        /// Pastes the specified phrases into a given TextBox
        /// at its current cursor position including lineshift.
        /// </summary>
        /// <param name="textBox">The TextBox to write into.</param>
        /// <param name="phrases">The Phrases to paste.</param>
        public static void PasteIntoTextBox(TextBox textBox, IEnumerable<string> phrases)
        {
            // Each phrase goes in at the caret left by the previous one, so the phrases keep their
            // order, each on its own line.
            foreach (var phrase in phrases)
            {
                PasteIntoTextBox(textBox, phrase);
            }
        }

        /// <summary>
        /// Pastes the specified PhraseObjects into a given TextBox
        /// at its current cursor position including lineshift.
        /// </summary>
        /// <param name="textBox">The TextBox to write into.</param>
        /// <param name="phrases">The Phrases to paste.</param>
        public static void PasteIntoTextBox(TextBox textBox, IEnumerable<PhraseObject> phrases)
        {
            foreach (var phrase in phrases)
            {
                PasteIntoTextBox(textBox, phrase);
            }
        }

        /// <summary>
        /// Resolve the category id for the shared phrases.
        /// </summary>
        public static int ResolveSharedPhraseCategoryId()
        {
            // A shared category has null clinicId and null dentistId; it is looked up, or created
            // if absent, only the first time.
            if (!sharedPhraseCategoryId.HasValue)
            {
                var filters = new DataFilterList();

                filters.Add(new SingleFieldFilter("clinicId", null));
                filters.Add(new SingleFieldFilter("dentistId", null));

                PhraseCategoryObject phr = (PhraseCategoryObject)DataManagerFactory.PhraseCategoryDataManager.GetDataList(filters).First;

                if (phr == null)
                {
                    phr = new PhraseCategoryObject();
                    phr.DentistId = null;
                    phr.ClinicId = null;
                    phr.PhraseCategoryText = "Shared";

                    // The object returned by Create is used, presumably because it carries the
                    // assigned PhraseCategoryId.
                    phr = (PhraseCategoryObject)DataManagerFactory.PhraseCategoryDataManager.Create(phr);
                }

                sharedPhraseCategoryId = phr.PhraseCategoryId;
            }

            return sharedPhraseCategoryId.Value;
        }

        /// <summary>
        /// Resolves the category id for the active users personal phrases.
        /// </summary>
        public static int ResolveCurrentUserPersonalPhraseCategoryId()
        {
            // Statics.CurrentUser must be set before this is called.
            return ResolvePersonalPhraseCategoryId(Statics.CurrentUser.UserId);
        }

        /// <summary>
        /// Resolves the category id for the specified users personal phrases.
        /// </summary>
        /// <param name="userId">The id of the user.</param>
        public static int ResolvePersonalPhraseCategoryId(int userId)
        {
            // This result is not cached, so every call queries and may create a category; user ids
            // are stored in the dentistId field.
            var filters = new DataFilterList();
            
            filters.Add(new SingleFieldFilter("clinicId", null));
            filters.Add(new SingleFieldFilter("dentistId", userId));

            PhraseCategoryObject phr = (PhraseCategoryObject)DataManagerFactory.PhraseCategoryDataManager.GetDataList(filters).First;

            // The personal category is created on first use for each user and is named "Personal".
            if (phr == null)
            {
                phr = new PhraseCategoryObject();
                phr.DentistId = userId;
                phr.ClinicId = null;
                phr.PhraseCategoryText = "Personal";

                phr = (PhraseCategoryObject)DataManagerFactory.PhraseCategoryDataManager.Create(phr);
            }

            return phr.PhraseCategoryId;
        }
    }
}
