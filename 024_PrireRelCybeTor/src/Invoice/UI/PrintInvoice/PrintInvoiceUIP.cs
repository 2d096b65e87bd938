/*
 * Shows an invoice or quote preview window and prints it. startFunction(args) takes the invoice
 * object and the precomputed amounts from a PrintInvoiceContainer, then creates ctrlPrintInvoice,
 * wires Print, Cancel and Escape, and calls InitControl. InitControl fills the labels from the
 * invoice, a patient lookup and a clinic lookup, lists the bill items, and totals three amount
 * columns. With withoutGrant set, the summary labels are recomputed from those column sums.
 * buttonPrint_Click passes eight amounts to PrintHelper, taken either from the fields or read back
 * from those labels.
 */
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.PrintInvoice
{
	/// <summary>
	/// Summary description for PrintInvoiceUIP.
	/// </summary>
	public class PrintInvoiceUIP : PrireRel.CybeTor.Framework.ToolContextUIPBase, 
		PrireRel.Controls.Interfaces.IPrintableControl
	{
		private ctrlPrintInvoice ctrl;
		private PrireRel.CybeTor.Invoice.DL.InvoiceObject invoice;
		/// <summary>
		/// These amounts are copied from the container in startFunction(args) and stay 0 when the
		/// container or a value is absent.
		/// </summary>
		private double toothAccountBalanceOld;
		private double toothAccountBalanceNew;
		private double patientShareWithInsuranceSubsidy;
		private double patientShareWithoutInsuranceSubsidy;
		private double subsidyFromYourToothAccount;
		private double subsidyFromTilskudskort;
		private double totalAmountToPayByPatient;
		private double predictedSubsidyFromDanmark;
		private double balance;
		private double patientExpenditureBeforeInvoiceAmount;
		/// <summary>
		/// This flag changes both the labels InitControl shows and the source of the printed
		/// values.
		/// </summary>
		private bool withoutGrant = false;
		private string patientExpenditureBeforeInvoiceDescription = string.Empty;

		public PrintInvoiceUIP() : base()
		{
			FunctionID = "M0040";
			FunctionName = "Faktura";
			setModalLevel(enumWindowModal.None);
		}

		public override void startFunction()
		{
			base.startFunction();
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);
			// invoice stays null when no "invoiceObject" argument is passed.
			if (args.Contains("invoiceObject")) 
			{
				invoice = (PrireRel.CybeTor.Invoice.DL.InvoiceObject)args["invoiceObject"];
			}

			if (args.Contains("printInvoiceContainer")) 
			{
				InvoiceHelper.PrintInvoiceContainer container = (InvoiceHelper.PrintInvoiceContainer)args["printInvoiceContainer"];
				// A null nullable amount becomes 0 through default(double).
				toothAccountBalanceNew = container.toothAccountBalanceNew ?? default(double);
				toothAccountBalanceOld = container.toothAccountBalanceOld ?? default(double);
				patientShareWithInsuranceSubsidy = container.patientShareWithInsuranceSubsidy ?? default(double);
				patientShareWithoutInsuranceSubsidy = container.patientShareWithoutInsuranceSubsidy ?? default(double);
				subsidyFromYourToothAccount = container.subsidyFromYourToothAccount ?? default(double);
				subsidyFromTilskudskort = container.subsidyFromTilskudskort ?? default(double);
				predictedSubsidyFromDanmark = container.predictedSubsidyFromDanmark ?? default(double);
				balance = container.balance ?? default(double);
				// The description is copied as is and is only displayed when the amount is
				// positive.
				patientExpenditureBeforeInvoiceDescription = container.patientExpenditureBeforeInvoiceDescription;
				patientExpenditureBeforeInvoiceAmount = container.patientExpenditureBeforeInvoiceAmount ?? default(double);
				withoutGrant = container.withoutGrant;
				totalAmountToPayByPatient = container.totalAmountToPayByPatient ?? default(double);
			}
			// The control is created after all arguments are read because InitControl uses those
			// fields.
			ctrl = new ctrlPrintInvoice();
			MainControl = ctrl;
			ctrl.buttonPrint.Click += new System.EventHandler(buttonPrint_Click);
			ctrl.buttonCancel.Click += new System.EventHandler(buttonCancel_Click);
			InitControl();
			MenuItemEscapeKey = new CommandBase();
			MenuItemEscapeKey.Click += new System.EventHandler(this.buttonCancel_Click);
			MenuItemCancel = null;
			MenuItemApply = null;
			MenuItemOK = null;
		}


		/// <summary>
		/// Initialize the controls on the User Control
		/// </summary>
		private void InitControl()
		{
			CybeTor.Patient.DL.PatientObject patientObject = PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager.GetObjectByID( invoice.PatientId.ToString() ) as CybeTor.Patient.DL.PatientObject;
			CybeTor.Clinic.DL.ClinicObject clinic = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetObjectByID( invoice.ClinicId.ToString() ) as CybeTor.Clinic.DL.ClinicObject;
			// Patient and clinic labels are filled only when the lookup and the cast succeed.
			if (patientObject != null)
			{
				ctrl.labelName.Text = patientObject.FullName;
				ctrl.labelAddress.Text = patientObject.PersonAddress;
				ctrl.labelPost.Text = patientObject.PersonZip + " " + patientObject.City1;
				ctrl.labelCpr.Text = patientObject.Cpr;
			}
			if (invoice != null)
			{
				// Status 100 or 200 uses the Tilbud captions and ProposalNumber. Any other status
				// uses the Faktura captions and InvoiceNumber.
				if (invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200)
				{
					ctrl.labelInvNumCap.Text = "Tilbudsnummer";
					ctrl.labelInvDateCap.Text = "Tilbudsdato";
					ctrl.labelInvNum.Text = invoice.ProposalNumber;
				}
				else
				{
					ctrl.labelInvNumCap.Text = "Fakturanummer";
					ctrl.labelInvDateCap.Text = "Fakturadato";
					ctrl.labelInvNum.Text = invoice.InvoiceNumber;   
				}

				if (invoice.BillItems != null)
				{
					foreach(PrireRel.CybeTor.Invoice.DL.InvoiceItemObject invoiceItem in invoice.BillItems)
					{
						InvoiceHelper.PrintInvoiceItemContainer pi = InvoiceHelper.CreateInvoiceItemContainer(invoiceItem, invoice);

						// The subitems are product code, quantity, description, tooth location and
						// predicted subsidy, followed by three amounts formatted "0.00" at indexes
						// 5, 6 and 7. The totals loop below sums those three indexes.
						ListViewItem lvItem = new ListViewItem(new string[] 
						{pi.productCode, pi.quantity , pi.description, pi.toothLocation, pi.predictedSubsidy, pi.patientShare.ToString("0.00"), pi.publicHealthInsuranceShare.ToString("0.00"), pi.subsidyFromDanmark.ToString("0.00")});                   
						ctrl.listView.Items.Add(lvItem);

					}
				}

				ctrl.labelInvDate.Text = invoice.CreatedDate.ToShortDateString();
				ctrl.labelElderPlan.Text = invoice.ElderCarePlan;

				ctrl.labelPerc.Text = invoice.HealthInsPerc.ToString();
				if (invoice.DanmarkGrp != null)
				{
					ctrl.labelDanmarkGrp.Text = invoice.DanmarkGrp;
				}
				ctrl.labelFakNumLab.Text = invoice.InvoiceNumLab;

				if (invoice.LastRDU != null)
				{
					ctrl.labelLastRDU.Text = invoice.LastRDU.Value.ToShortDateString();
				}
				if (invoice.TreatmentStart != null)
				{
					ctrl.labelTrmtStart.Text = invoice.TreatmentStart.Value.ToShortDateString();
				}
				if (invoice.TreatmentEnd != null)
				{
					ctrl.labelTrmtEnd.Text = invoice.TreatmentEnd.Value.ToShortDateString();
				}
				if (invoice.TreatmentProviderId != null)
				{
					// Resolves the provider id through the dentist data manager and shows that
					// dentist's Name.
					ctrl.labelTrmtProv.Text = ((PrireRel.CybeTor.Dentist.DL.DentistObject)PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(invoice.TreatmentProviderId.ToString())).Name;
				}
				ctrl.labelStatic.Text = invoice.Statistic;
			}
			if (clinic != null)
			{
				ctrl.labelClinicName.Text = clinic.Name;
				ctrl.labelClinicAdd.Text = clinic.StreetAddress;
				ctrl.labelClinicPost.Text = clinic.Zip + " " + clinic.City;
				ctrl.labelClinicPhone.Text = clinic.PhoneNumber;
				ctrl.labelClinicEmail.Text = clinic.Email;
			}

			// labelVal4 is not set here; only the ElderCarePlan "2"/"3" branch or withoutGrant
			// fills it. labelVal5 combines two fields, so a new balance of 200 and a tooth-account
			// subsidy of 50 show as "250.00".
			ctrl.labelVal1.Text = toothAccountBalanceOld.ToString("0.00");
			ctrl.labelVal2.Text = patientShareWithInsuranceSubsidy.ToString("0.00");
			ctrl.labelVal3.Text = patientShareWithoutInsuranceSubsidy.ToString("0.00");
			ctrl.labelVal5.Text = (toothAccountBalanceNew + subsidyFromYourToothAccount).ToString("0.00");
			ctrl.labelVal6.Text = subsidyFromTilskudskort.ToString("0.00");
			ctrl.labelVal7.Text = totalAmountToPayByPatient.ToString("0.00");
			ctrl.labelVal8.Text = predictedSubsidyFromDanmark.ToString("0.00");

			// For a positive total, label32 keeps its designer text.
			if (totalAmountToPayByPatient == 0)
			{
				ctrl.label32.Text = "I alt";
			}
			else if (totalAmountToPayByPatient < 0)
			{
				ctrl.label32.Text = "Beløb til udbetaling via NEM konto";
			}

			if (invoice != null)
			{
				// An empty plan blanks the Dyn1, Dyn2, Dyn3, Dyn5 and Val2 labels. Plan "1" blanks
				// Dyn3 and Val5, and then also Dyn5 and Val4 through the else of the second test.
				// Any value other than "2" or "3" blanks Dyn5 and Val4.
				if (invoice.ElderCarePlan != "")
				{
					if (invoice.ElderCarePlan == "1")
					{
						ctrl.labelDyn3.Text = "";
						ctrl.labelVal5.Text = "";
					}
					if (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3")
					{
						// Parses the "0.00" texts back under the same culture, so "100.00" plus
						// "250.00" shows "350.00".
						double val4 = double.Parse(ctrl.labelVal1.Text)+double.Parse(ctrl.labelVal5.Text);
						ctrl.labelVal4.Text = val4.ToString("0.00");
					}
					else
					{
						ctrl.labelDyn5.Text = "";
						ctrl.labelVal4.Text = "";
					}
				}
				else
				{
					ctrl.labelDyn1.Text = "";
					ctrl.labelDyn2.Text = "";
					ctrl.labelVal2.Text = "";
					ctrl.labelDyn3.Text = "";
					ctrl.labelDyn5.Text = "";
				}

			}

			double sumCol1 = 0;
			double sumCol2 = 0;
			double sumCol3 = 0;

			// Empty cells are skipped, so blank amounts contribute nothing to the column totals.
			foreach(ListViewItem item in ctrl.listView.Items)
			{
				if (item.SubItems[5].Text != "")
				{
					sumCol1 += double.Parse(item.SubItems[5].Text);
				}
				if (item.SubItems[6].Text != "")
				{
					sumCol2 += double.Parse(item.SubItems[6].Text);
				}
				if (item.SubItems[7].Text != "")
				{
					sumCol3 += double.Parse(item.SubItems[7].Text);
				}
			}

			ctrl.labelSumCol1.Text = sumCol1.ToString("0.00");
			ctrl.labelSumCol2.Text = sumCol2.ToString("0.00");
			ctrl.labelSumCol3.Text = sumCol3.ToString("0.00");

			ctrl.labelDate.Text = DateTime.Today.ToShortDateString();

			// The pre-invoice expenditure row is shown only for a positive amount and is blanked
			// otherwise.
			if (patientExpenditureBeforeInvoiceAmount > 0)
			{
				ctrl.labelPatientExpenditureBeforeInvoiceDescription.Text = patientExpenditureBeforeInvoiceDescription;
				ctrl.labelPatientExpenditureBeforeInvoiceAmount.Text = patientExpenditureBeforeInvoiceAmount.ToString("0.00");
			}
			else
			{
				ctrl.labelPatientExpenditureBeforeInvoiceDescription.Text = "";
				ctrl.labelPatientExpenditureBeforeInvoiceAmount.Text = "";
			}

			// Overrides the earlier summary. With column sums of 120 and 80, both Val3 and Val7
			// show "200.00", the subsidy labels show "0.00", and Val4 copies Val1.
			if (withoutGrant)
			{
				double zero = 0.0;
				ctrl.labelPatientExpenditureBeforeInvoiceDescription.Text = "";
				ctrl.labelPatientExpenditureBeforeInvoiceAmount.Text = "";
				ctrl.label32.Text = "I alt";
				ctrl.labelVal2.Text = zero.ToString("0.00");
				ctrl.labelVal3.Text = (sumCol1+sumCol2).ToString("0.00");
				ctrl.labelVal5.Text = zero.ToString("0.00");
				ctrl.labelVal6.Text = zero.ToString("0.00");
				ctrl.labelVal7.Text = (sumCol1+sumCol2).ToString("0.00");
				ctrl.labelVal8.Text = zero.ToString("0.00");
				ctrl.labelVal4.Text = ctrl.labelVal1.Text;
			}

			if (invoice != null)
			{
				// Shows "Ja" only when Rate is true. It shows "Nej" otherwise, including when
				// there is no invoice.
				if (invoice.Rate == true)
				{
					ctrl.labelRateAnswer.Text = "Ja";
				}
				else
				{
					ctrl.labelRateAnswer.Text = "Nej";
				}
			}
			else
			{
				ctrl.labelRateAnswer.Text = "Nej";
			}
		}


		public override bool ShowButtonsPanel
		{
			get
			{
				return false;
			}
		}

		public override System.Drawing.Size MaximumSize
		{
			get
			{
				return new System.Drawing.Size(701, 708);
			}
		}

		private void buttonPrint_Click(object sender, EventArgs e)
		{
			// PrintHelper receives the eight slots in this fixed order. When withoutGrant is set,
			// the shown labels are read back, TryParse leaves 0 for blank or non-numeric text, and
			// slot 3 is forced to 0. Otherwise the raw fields are used, so slot 4 holds only the
			// tooth-account subsidy and not the combined labelVal5.
			double[] Values = new double[8];
			if (withoutGrant)
			{
				//Tallene er herinde når de giver en som de rigtig skal være hvis man har valgt "Udstedt uden Tilskud"
				double.TryParse(ctrl.labelVal1.Text, out Values[0]);
				double.TryParse(ctrl.labelVal2.Text, out Values[1]);
				double.TryParse(ctrl.labelVal3.Text, out Values[2]);
				Values[3] = 0.0;
				double.TryParse(ctrl.labelVal5.Text, out Values[4]);
				double.TryParse(ctrl.labelVal6.Text, out Values[5]);
				double.TryParse(ctrl.labelVal7.Text, out Values[6]);
				double.TryParse(ctrl.labelVal8.Text, out Values[7]);
			}
			else
			{
				Values[0] = toothAccountBalanceOld;
				Values[1] = patientShareWithInsuranceSubsidy;
				Values[2] = patientShareWithoutInsuranceSubsidy;
				Values[3] = toothAccountBalanceNew;
				Values[4] = subsidyFromYourToothAccount;
				Values[5] = subsidyFromTilskudskort;
				Values[6] = totalAmountToPayByPatient;
				Values[7] = predictedSubsidyFromDanmark;
			}

			PrireRel.CybeTor.Printing.PrintHelper.PrintPRIDANIAInvoice(invoice, Values, withoutGrant);
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			Close();
		}


		public string DivName()
		{
			// Returns the fixed div identifier required by IPrintableControl.
			return "bktbill";
		}					   

		public object AsHtml(System.Text.StringBuilder sb)
		{
			// Saves a blank 600x300 bitmap to a new temp file, appends an img tag pointing at that
			// path to sb, and returns null.
			string imgfile = System.IO.Path.GetTempFileName();
			System.Drawing.Bitmap b = new System.Drawing.Bitmap(600, 300);
			System.Drawing.Graphics gf = System.Drawing.Graphics.FromImage(b);
			b.Save(imgfile, System.Drawing.Imaging.ImageFormat.Bmp);
			sb.Append("<img src = " + imgfile + " //>");
			return null;
		}

		/// <summary>
		/// The logger is obtained for the declaring type through reflection.
		/// </summary>
		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

	}
}
