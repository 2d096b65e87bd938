/*
 * Launches the phrase picker function F9200 through the client's UIP manager. A WinForms timer
 * selects a newly created phrase in the picker's list and clicks its select button, and the test
 * checks that the completion callback receives exactly that phrase. Before the launch, the test
 * logs in, initialises error handling, loads the ObdeRa modules and creates the phrase in the
 * shared phrase category. The timer is started before the launch so that it can fire while the
 * picker form is open. The finally block disposes the main form and deletes the phrase, whatever
 * the outcome.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Phrases.UI;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The phrase picker (F9200) that a continuation note opens in a window of its own: the phrase
    /// chosen with "Vælg" goes back to the note. Runs under Xvfb against the application-server
    /// stand-in (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class PhrasePickerTests
    {
        [Test]
        public void PhraseChosenWithVaelgReachesTheCaller()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            PrireRel.Framework.ErrorHandler.Initialize();
            PrireRel.Framework.ModuleManager.Load("PrireRel.ObdeRa*.dll");
            // An eight-hex-digit suffix from a Guid makes the text unique. The row selection and
            // the cleanup filter both find the phrase by this text.
            string text = "Frase " + Guid.NewGuid().ToString("N").Substring(0, 8);
            DataManagerFactory.PhraseDataManager.Create(new PhraseObject { PhraseText = text, SortOrder = 0, PhraseCategoryId = PhraseHelper.ResolveSharedPhraseCategoryId() });

            ClientUIP client = new ClientUIP();
            FunctionCompleteEventArgs result = null;
            try
            {
                // uipManager is a private instance field of ClientUIP, so it is read by reflection
                // to call its launch handler directly.
                UIPManager manager = (UIPManager)typeof(ClientUIP).GetField("uipManager", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(client);
                // The 500 ms tick stops the timer first, so it acts only once.
                System.Windows.Forms.Timer choose = new System.Windows.Forms.Timer { Interval = 500 };
                choose.Tick += delegate
                {
                    choose.Stop();
                    // Single throws unless exactly one frmViewBase is open, so the tick relies on
                    // the picker being the only such form.
                    Form picker = Application.OpenForms.OfType<frmViewBase>().Single();
                    // Every row is set, not only the match: a row is selected if any of its
                    // subitems equals the phrase text and deselected otherwise. This leaves only
                    // the new phrase selected when the button is clicked.
                    foreach (ListViewItem item in ((ListView)picker.Controls.Find("listViewMain", true).Single()).Items)
                        item.Selected = item.SubItems.Cast<ListViewItem.ListViewSubItem>().Any(s => s.Text == text);
                    ((PrireRel.Controls.Button)picker.Controls.Find("buttonSelect", true).Single()).PerformClick();
                };
                choose.Start();

                // The sender is null and the callback stores its argument in result. The asserts
                // after the finally block read result, so it must have been set by the time this
                // call returns.
                manager.functionLaunchUIPEventHandler(null, new LaunchFunctionEventAgrs("F9200", delegate (FunctionCompleteEventArgs r) { result = r; }));
            }
            finally
            {
                client.MainForm.Dispose();
                // The phrase is found again by its text for removal, and First takes the first
                // match.
                DataManagerFactory.PhraseDataManager.Remove(DataManagerFactory.PhraseDataManager.GetDataList(new SingleFieldFilter("phraseText", text)).First);
            }

            Assert.AreEqual(enumFunctionCompletionStatus.Successful, result.CompletionStatus);
            // The phrases return value must be a sequence holding exactly the new text and nothing
            // else.
            CollectionAssert.AreEqual(new[] { text }, (IEnumerable<string>)result.ReturnValues["phrases"]);
        }
    }
}
