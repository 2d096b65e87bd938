using System;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.NemSMS.UI.Messages
{
    /// <summary>
    /// Function "F4600", the messages tab of a child's or parent's record (argument
    /// "entityObject"): lists the DKAL sendings (NemSMS and digital post) filed under the person's
    /// CPR number. "Opret" pushes "createMessage" to the record, which opens the message function
    /// M1110 with its recipients; opening a row shows the message.
    /// </summary>
    public class MessagesUIP : BaseUIP
    {
        private MessagesControl ctrl;

        public MessagesUIP()
        {
            FunctionID = "F4600";
            FunctionName = "Beskeder";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            if (args == null || !args.Contains("entityObject"))
                throw new NotSupportedException("This requires an entityObject in args");
            IPerson person = (IPerson)args["entityObject"];

            ctrl = new MessagesControl();
            MainControl = ctrl;
            ctrl.buttonCreate.Enabled = DataManagerFactory.keywordManager.EnableNemSMS;

            // Bound to the data manager's list, so a sending made by M1110 shows at once.
            DataList dataList = DataManagerFactory.DKALOutgoingMessageDataManager.GetDataList(new SingleFieldFilter(DKALOutgoingMessageDataObject.ITEM_CPR, person.PersonCpr));
            ctrl.listViewMessages.Bind(dataList, new MessagesListViewFormat());

            ctrl.Create += ctrl_Create;
            ctrl.Open += ctrl_Open;
        }

        private void ctrl_Create(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args.Add("createMessage", true);
            OnObjectPush(this, new ObjectPushEventArgs(1, args));
        }

        private void ctrl_Open(object sender, EventArgs e)
        {
            DKALOutgoingMessageDataObject message = ctrl.listViewMessages.SelectedDataObject as DKALOutgoingMessageDataObject;
            if (message != null)
            {
                AfsendelseType sending = MessagesListViewFormat.Read(message);
                MessageBox.Show(MessagesListViewFormat.Text(sending), sending.MeddelelseTitelTekst ?? FunctionName);
            }
        }
    }
}
