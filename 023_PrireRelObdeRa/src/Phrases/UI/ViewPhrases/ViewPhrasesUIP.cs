/*
 * Runs the phrase list function. startFunction builds the control, sets callback or browse mode,
 * subscribes to its events, looks up the shared and personal category ids, and loads the list.
 * Select and Cancel end the function with a result. Create and Open ask the framework to launch
 * another function. Delete asks for confirmation and removes each phrase through the data manager.
 * A filter change queries the list again using the two stored category ids.
 */
using System.Windows.Forms;
using log4net;
using System;
using System.Linq;

using PrireRel.General;
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Phrases.UI.ViewPhrases {
    /// <summary>
    /// Allows display, deletion, opening, filtering of Phrase objects.
    /// </summary>
    public class ViewPhrasesUIP : BaseUIP {

        // Logging
        static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Created in startFunction. Every handler and RefreshData rely on it being set there
        /// first.
        /// </summary>
        private ViewPhrasesControl ctrl;
        /// <summary>
        /// Both ids are resolved once in startFunction and then reused by every RefreshData call as
        /// phraseCategoryID filter values.
        /// </summary>
        private int catIdShared;
        private int catIdPersonal;

        #region Constructors / destructors
        public ViewPhrasesUIP() {
			FunctionID = "F9200";
			FunctionName = "Fraser";
		}
        #endregion
        #region UIP overrides
        public override void startFunction() {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args) {
            ctrl = new ViewPhrasesControl();

            // Called before the handlers are attached, so the mode is fixed before any user action
            // can arrive.
            ctrl.SetupButtons(this.IsCallbackRequired);

            // Set up MainControl
            this.MainControl = ctrl;
            
            // Set up event handlers
            ctrl.Cancel += new EventHandler(ctrl_Cancel);
            ctrl.Delete += new EventHandler<DeleteEventArgs>(Ctrl_Delete);
            ctrl.Open += new EventHandler<OpenEventArgs>(Ctrl_Open);
            ctrl.FilterChanged += new EventHandler<FilterChangedEventArgs>(Ctrl_FilterChanged);
            ctrl.Create += new EventHandler(Ctrl_Create);
            ctrl.Select += new EventHandler<SelectEventArgs>(Ctrl_Select);

            // Must come before RefreshData, since the filters are built from these two ids.
            this.catIdShared = PhraseHelper.ResolveSharedPhraseCategoryId();
            this.catIdPersonal = PhraseHelper.ResolveCurrentUserPersonalPhraseCategoryId();

            this.RefreshData(ctrl.IsShowSharedSelected(), ctrl.IsShowPersonalSelected());

            // Run after the first bind so Delete and Select start in step with the initial,
            // usually empty, selection.
            this.ctrl.RefreshButtons();
        }

        #endregion

        void Ctrl_Select(object sender, SelectEventArgs e) {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            // Returns only the phrase texts, as a string array under the "phrases" key, in the
            // order the list reports the selection.
            args.ReturnValues["phrases"] = e.PhraseObjects.Select(x => x.PhraseText).ToArray<string>();
            OnFunctionCompletion(this, args);
        }

        void Ctrl_Create(object sender, EventArgs e) {
            // Uses the same function id as Open but passes no phraseObject argument.
            LaunchFunctionEventAgrs fle = new LaunchFunctionEventAgrs("F9205");
            OnFunctionLaunchRequest(this, fle);
        }

        void Ctrl_FilterChanged(object sender, FilterChangedEventArgs e) {
            this.RefreshData(e.ShowShared, e.ShowPersonal);
        }

        private void RefreshData(bool showShared, bool showPersonal) {
            // With both boxes unchecked, the list is cleared by setting DataList to null. The next
            // call with any box checked then takes the Bind branch again.
            if (!showShared && !showPersonal) {
                // Nothing to show
                ctrl.listViewMain.DataList = null;
            } else {
                DataFilterList filters = new DataFilterList();
                // Both checked gives one multi-value filter matching either id. One checked gives
                // a single-value filter for that id alone.
                if (showShared && showPersonal) {
                    filters.Add(new SingleFieldMultiValueFilter("phraseCategoryID", new int[] { catIdShared, catIdPersonal }));
                } else if (showShared) {
                    filters.Add(new SingleFieldFilter("phraseCategoryID", catIdShared));
                } else if (showPersonal) {
                    filters.Add(new SingleFieldFilter("phraseCategoryID", catIdPersonal));
                }

                // The first load, or the first after a clear, binds a new data list with the row
                // format. Later loads keep that binding and only swap its filters and refresh it.
                if (ctrl.listViewMain.DataList == null) {
                    ctrl.listViewMain.Bind(
                        DataManagerFactory.PhraseDataManager.GetDataList(filters),
                        new ViewPhrasesListViewFormat());
                } else {
                    ctrl.listViewMain.DataList.Filters = filters;
                    ctrl.listViewMain.DataList.Refresh();
                }
            }
        }

        void Ctrl_Open(object sender, OpenEventArgs e) {
            // Each selected phrase gets its own launch request, so opening three rows asks for
            // three launches.
            foreach (PhraseObject p in e.PhraseObjects) {
                LaunchFunctionEventAgrs fle = new LaunchFunctionEventAgrs("F9205");
                fle.FuncArgs["phraseObject"] = p;
                OnFunctionLaunchRequest(this, fle);
            }
        }

        void Ctrl_Delete(object sender, DeleteEventArgs e) {
            // Yes is the default button. Only a Yes removes anything, and any other answer leaves
            // every phrase as it was.
            if (MessageBox.Show("Er du sikker på du vil slette?", "Sletning", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                foreach (PhraseObject p in e.PhraseObjects) {
                    DataManagerFactory.PhraseDataManager.Remove(p);
                }
            }
        }


        private void ctrl_Cancel(object sender, EventArgs e) {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            // Ends the function as canceled with no return values, unlike Ctrl_Select, which fills
            // "phrases".
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);
        }
    }
}
