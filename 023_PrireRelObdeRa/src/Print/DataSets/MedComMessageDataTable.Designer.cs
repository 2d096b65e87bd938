using System;
using System.Data;
using System.Linq;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Controls;
using System.Data.SqlTypes;
using NullableTypes;
using System.Windows.Forms;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Journal;
using PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent;
using PrireRel.ObdeRa.MedCom;
using PrireRel.ObdeRa.MedCom.BM;

namespace PrireRel.ObdeRa.Print.DataSets 
{
	public class MedComMessageDataTable : DataTable {

		public MedComMessageDataTable() : base("medcommessage")
		{
			Columns.Add("sender", typeof(string));
			Columns.Add("sent", typeof(DateTime));
			Columns.Add("subject", typeof(string));
			Columns.Add("body", typeof(string));
			Columns.Add("type", typeof(string));
			Columns.Add("priority", typeof(string));
			Columns.Add("status", typeof(string));
		}

		internal void AddMedComMesssages(ChildObject childObject)
		{
			var filter = new SingleFieldFilter("cPR", childObject.Cpr);

			var medComMessageDataManager = DataManagerFactory.MedComMessageDataManager;
			var medComMessages = medComMessageDataManager.GetDataList(filter).ToList<General.MedCom.MedComMessageObject>();
			medComMessages.Sort((x, y) =>
									DateTime.Compare(x.Sent ?? DateTime.MinValue,
										y.Sent ?? DateTime.MinValue));
			foreach (var medComMessage in medComMessages)
			{
				if (medComMessage.Type == "XDIS91")
				{
					var message = MedComHelper.GetMedComMessageBody<General.MedCom.XML.ClinicalEmail.Emessage>(medComMessage.MessageId);
					if (message != null)
					{
						DataRow row = NewRow();
						row["sender"] = MedComHelper.ResolveNameFromEAN(medComMessage.SenderEANIdentifier, "Ukendt afsender");
						if (medComMessage.Sent != null) 
						{
							row["sent"] = medComMessage.Sent.Value;
						}

						row["subject"] = medComMessage.Subject;
						var richText = ((General.MedCom.XML.ClinicalEmail.ClinicalInformationType)message.ClinicalEmail[0].ClinicalInformation[0]).Text01;
						var text = "";
						var converter = new General.RichTextXmlConverter();
						var rtf = converter.ConvertToRTF(richText);
						using (var richTextBox = new PrireRel.Controls.RichTextBox())
						{
							richTextBox.Rtf = rtf;
							text = richTextBox.Text;
						}
						row["body"] = text;

						row["type"] = General.MedCom.MedComMessageType.GetNameFromType(medComMessage.Type);
						row["priority"] = medComMessage.Priority;
						row["status"] = MedComHelper.MedComMessageStatusToText(medComMessage.Status);

						Rows.Add(row);
					}
				}
			}
		}
	}
}
