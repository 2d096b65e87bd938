using System;
using PrireRel.General.MedCom;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// Function F80051, launched by the message list (F80010) for every message but a clinical
    /// e-mail, with the message under "medComMessageObject": shows the message as HTML
    /// (MedComUIHelper.MedcomMsgToHtml); "Opret journal" makes the records of a birth notification
    /// (XDIS32), as the message list's button does.
    /// </summary>
    public class MedComMessagePreviewUIP : BaseUIP
    {
        private MedComMessagePreviewControl ctrl;
        private MedComMessageObject message;

        public MedComMessagePreviewUIP()
        {
            FunctionID = "F80051";
            FunctionName = "Medcom besked";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComMessagePreviewControl();
            MainControl = ctrl;
            message = (MedComMessageObject)args["medComMessageObject"];
            ctrl.webBrowser1.DocumentText = MedComUIHelper.MedcomMsgToHtml(message);
            ctrl.buttonCreateJournal.Enabled = message.Type == MedComMessageType.BirthNotification;
            ctrl.buttonCreateJournal.Click += new EventHandler(buttonCreateJournal_Click);
            ctrl.buttonClose.Click += new EventHandler(buttonClose_Click);
        }

        private void buttonCreateJournal_Click(object sender, EventArgs e)
        {
            BM.MedComHelper.CreateJournalsFromBirthNotificationMessage(this, message);
        }

        private void buttonClose_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcargs);
        }
    }
}
