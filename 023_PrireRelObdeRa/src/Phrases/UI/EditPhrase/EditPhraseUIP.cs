/*
 * Runs the edit-phrase function: startFunction builds the edit control, fills it from a
 * PhraseObject passed in the arguments or with defaults, and wires the control's events. Save
 * creates a phrase in the current user's personal category or updates the passed one, then reports
 * success. Cancel reports the function as canceled without storing anything.
 */
using System;
using System.Reflection;
using log4net;

using PrireRel.ObdeRa.Framework;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.General;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Phrases.UI.EditPhrase
{
    public class EditPhraseUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private EditPhraseControl ctrl;

        private PhraseObject phraseObject;

        public EditPhraseUIP()
        {
            FunctionID = "F9205";
            FunctionName = "Frase";
        }

        public override void startFunction()
        {
            // Without arguments no phrase is passed, so the control starts with defaults and Save
            // creates a new phrase.
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new EditPhraseControl();
            MainControl = ctrl;

            // Whether the phraseObject key is present decides the mode, because the field stays
            // null on the create path.
            if (args != null && args.Contains("phraseObject"))
            {
                phraseObject = (PhraseObject)args["phraseObject"];
                ctrl.SetValues(phraseObject.PhraseText, phraseObject.SortOrder);
            }
            else
            {
                ctrl.SetDefaultValues();
            }

            ctrl.Cancel += ctrl_Cancel;
            ctrl.Save += Ctrl_Save;
            ctrl.HandleCreated += Ctrl_HandleCreated;
        }

        private void Ctrl_HandleCreated(object sender, EventArgs e)
        {
            ctrl.SetDefaultFocus();
        }

        private void Ctrl_Save(object sender, SaveEventArgs e)
        {
            // On create, category, modifier and date are set here. On update only sort and text
            // change, and the other fields keep their loaded values. After a create the field
            // holds the new object, so a second Save updates that object.
            if (phraseObject == null)
            {
                phraseObject = new PhraseObject();
                phraseObject.PhraseCategoryId = PhraseHelper.ResolveCurrentUserPersonalPhraseCategoryId();
                phraseObject.LastModifiedBy = Statics.CurrentUser.UserId;
                phraseObject.SortOrder = e.Sort;
                phraseObject.PhraseText = e.Text;
                phraseObject.LastModifiedDate = DateTime.Now;

                DataManagerFactory.PhraseDataManager.Create(phraseObject);
            }
            else
            {
                phraseObject.SortOrder = e.Sort;
                phraseObject.PhraseText = e.Text;

                DataManagerFactory.PhraseDataManager.Update(phraseObject);
            }

            // The function is reported as successful once the Create or Update call returns.
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            OnFunctionCompletion(this, args);
        }

        private void ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);
        }
    }
}
