/*
 * Shows one maternity-visit schema and moves its values between the controls and a
 * JournalSchemaMaternityVisitDataObject. initializeGUI or fillGUI loads the controls, fillDataObj
 * writes them back, and IsValid and IsReferred read the current answers. The control saves nothing
 * itself: the Gem click and guiWatcher1's change notice leave it as the Save and ContentChanged
 * events, and the owner calls ConfigureSchemaSaveOption to enable the button. Each section's "no
 * comments" box clears and locks the rest of that section through SetSectionLocked, and validation
 * marks gaps with one shared ErrorProvider.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using log4net;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using JournalSchemaMaternityVisitDataObject = PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.JournalSchemaMaternityVisitDataObject;

namespace PrireRel.ObdeRa.Child.UI.Infants.MaternityVisit
{
	/// <summary>
	/// The maternity / early visit schema: visit date and who was present, then the sections
	/// examination and observation, contact, and nutrition, each with its findings, a comment and a
	/// "referred" box. MaternityVisitUIP loads and saves it.
	/// </summary>
	public class MaternityVisitControl : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Docked to the top; holds the title, the visit date, the presence boxes and the creator
		/// initials and creation date that fillGUI fills.
		/// </summary>
		private PrireRel.ObdeRa.Controls.Panel panelTop;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitTitle;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitVisitationdate;
		internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerctrlMaternityVisitationdate;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitationPresent;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitationMotherPresent;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitationFatherPresent;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitationOthersPresent;
		/// <summary>
		/// An empty 10-pixel label that only anchors the error icon for the presence group; the
		/// three section validating labels work the same way.
		/// </summary>
		private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitCreator;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitCreatorValue;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitCreateDate;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitCreateDateValue;

		/// <summary>
		/// Docked to fill the space between the 48-pixel top strip and the 34-pixel bottom strip.
		/// At the default height of 520 this leaves 438, exactly where the nutrition section ends
		/// (300 + 138), so AutoScroll shows a scroll bar only when the control is shorter.
		/// </summary>
		private System.Windows.Forms.Panel panelMid;

		private PrireRel.ObdeRa.Controls.Panel panelExAndObs;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitExAndObs;
		private PrireRel.ObdeRa.Controls.Label validatingExAndObsLabel;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsNoComments;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsCyanotic;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsMottled;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsIcteric;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsSearchReflex;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsCleft;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsTightTongues;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsSkin;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsNavel;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsUrination;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsStool;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsOther;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitExAndObsComment;
		private PrireRel.ObdeRa.Controls.TextBox textBoxctrlMaternityVisitExAndObsComment;
		/// <summary>
		/// Each section's Henvist box feeds IsReferred. It is also in the list that section's "no
		/// comments" handler passes to SetSectionLocked, so ticking "no comments" removes a
		/// referral in that section.
		/// </summary>
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitExAndObsReferred;

		private PrireRel.ObdeRa.Controls.Panel panelContact;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitContact;
		private PrireRel.ObdeRa.Controls.Label validatingContactLabel;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactNoComments;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactLax;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactReactionOnStimuli;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactQuivers;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactOther;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitContactComment;
		private PrireRel.ObdeRa.Controls.TextBox textBoxctrlMaternityVisitContactComment;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitContactReferred;

		private PrireRel.ObdeRa.Controls.Panel panelNutrition;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitNutrition;
		private PrireRel.ObdeRa.Controls.Label validatingNutritionLabel;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionNoComments;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionAdditionMme;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionOnlyMme;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionRegurgitation;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionFeedingTechnique;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionMealFrequency;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionOther;
		private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitNutritionComment;
		private PrireRel.ObdeRa.Controls.TextBox textBoxctrlMaternityVisitNutritionComment;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlMaternityVisitNutritionReferred;

		private PrireRel.ObdeRa.Controls.Panel panelBottom;
		private PrireRel.ObdeRa.Controls.Button buttonctrlMaternityVisitSave;
		/// <summary>
		/// Watches every control registered through SetNotifyOnChange (the date picker, all check
		/// boxes and all comment boxes) and raises ContentChanged on an edit.
		/// </summary>
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		/// <summary>
		/// Shared by IsValid for all four groups; it is cleared at the start of each check, so at
		/// most one mark shows at a time.
		/// </summary>
		private System.Windows.Forms.ErrorProvider maternityVisitErrorProvider;
		/// <summary>
		/// Owns guiWatcher1 and the error provider, which are created with it in
		/// InitializeComponent and disposed with it in Dispose.
		/// </summary>
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// Used only by fillGUI to record a creator id that finds no person.
		/// </summary>
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public MaternityVisitControl()
		{
			InitializeComponent();
			// Runs after InitializeComponent, because the validating labels must exist; it empties
			// them so only the error icon can appear beside them.
			setValidatingLabels();
		}

		/// <summary>
		/// Disposing components also disposes guiWatcher1 and the error provider, since both were
		/// constructed with that container.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// Lays out the strips and the three sections through the Setup helpers, which also
		/// register each input with guiWatcher1. panelMid is added to the control before
		/// panelBottom and panelTop, so in the WinForms docking order the Fill panel takes only the
		/// space the two docked strips leave. The three "no comments" handlers are wired here.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlMaternityVisitTitle = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitVisitationdate = new PrireRel.ObdeRa.Controls.Label();
			this.simpleDateTimePickerctrlMaternityVisitationdate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.labelctrlMaternityVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlMaternityVisitationMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitationFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitationOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitCreator = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitCreateDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
			this.panelMid = new System.Windows.Forms.Panel();
			this.panelExAndObs = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlMaternityVisitExAndObs = new PrireRel.ObdeRa.Controls.Label();
			this.validatingExAndObsLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlMaternityVisitExAndObsNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsCyanotic = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsMottled = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsIcteric = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsSearchReflex = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsCleft = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsTightTongues = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsSkin = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsNavel = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsUrination = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsStool = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitExAndObsOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlMaternityVisitExAndObsComment = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlMaternityVisitExAndObsComment = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxctrlMaternityVisitExAndObsReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelContact = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlMaternityVisitContact = new PrireRel.ObdeRa.Controls.Label();
			this.validatingContactLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlMaternityVisitContactNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitContactLax = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitContactReactionOnStimuli = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitContactQuivers = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitContactOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlMaternityVisitContactComment = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlMaternityVisitContactComment = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxctrlMaternityVisitContactReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelNutrition = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlMaternityVisitNutrition = new PrireRel.ObdeRa.Controls.Label();
			this.validatingNutritionLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlMaternityVisitNutritionNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionAdditionMme = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionOnlyMme = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionRegurgitation = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionFeedingTechnique = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionMealFrequency = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlMaternityVisitNutritionOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlMaternityVisitNutritionComment = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlMaternityVisitNutritionComment = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxctrlMaternityVisitNutritionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonctrlMaternityVisitSave = new PrireRel.ObdeRa.Controls.Button();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.maternityVisitErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.panelTop.SuspendLayout();
			this.panelMid.SuspendLayout();
			this.panelExAndObs.SuspendLayout();
			this.panelContact.SuspendLayout();
			this.panelNutrition.SuspendLayout();
			this.panelBottom.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.maternityVisitErrorProvider)).BeginInit();
			this.SuspendLayout();
			// 
			// panelTop
			// 
			this.panelTop.BackColor = Color.FromArgb(223, 242, 219);
			this.panelTop.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitTitle);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitVisitationdate);
			this.panelTop.Controls.Add(this.simpleDateTimePickerctrlMaternityVisitationdate);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitationPresent);
			this.panelTop.Controls.Add(this.checkBoxctrlMaternityVisitationMotherPresent);
			this.panelTop.Controls.Add(this.checkBoxctrlMaternityVisitationFatherPresent);
			this.panelTop.Controls.Add(this.checkBoxctrlMaternityVisitationOthersPresent);
			this.panelTop.Controls.Add(this.validatingPresentLabel);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitCreator);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitCreatorValue);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitCreateDate);
			this.panelTop.Controls.Add(this.labelctrlMaternityVisitCreateDateValue);
			this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.panelTop.Name = "panelTop";
			this.panelTop.Size = new Size(680, 48);
			this.panelTop.TabIndex = 0;
			this.SetupLabel(this.labelctrlMaternityVisitTitle, "labelctrlMaternityVisitTitle", "Barsel / tidligt besøg", 8, 8, 200);
			this.labelctrlMaternityVisitTitle.Font = new Font("Verdana", 7F, FontStyle.Bold);
			this.SetupLabel(this.labelctrlMaternityVisitVisitationdate, "labelctrlMaternityVisitVisitationdate", "Besøgsdato", 8, 26, 78);
			// 
			// simpleDateTimePickerctrlMaternityVisitationdate
			// 
			this.simpleDateTimePickerctrlMaternityVisitationdate.BackColor = Color.White;
			this.simpleDateTimePickerctrlMaternityVisitationdate.BorderColor = Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerctrlMaternityVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerctrlMaternityVisitationdate.Font = new Font("Verdana", 7F);
			this.simpleDateTimePickerctrlMaternityVisitationdate.FourDigitYear = false;
			this.simpleDateTimePickerctrlMaternityVisitationdate.Location = new Point(88, 24);
			this.simpleDateTimePickerctrlMaternityVisitationdate.Name = "simpleDateTimePickerctrlMaternityVisitationdate";
			this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerctrlMaternityVisitationdate, true);
			this.simpleDateTimePickerctrlMaternityVisitationdate.Size = new Size(53, 16);
			this.simpleDateTimePickerctrlMaternityVisitationdate.TabIndex = 1;
			this.SetupLabel(this.labelctrlMaternityVisitationPresent, "labelctrlMaternityVisitationPresent", "Tilstede", 150, 26, 50);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitationMotherPresent, "checkBoxctrlMaternityVisitationMotherPresent", "Mor", 200, 24, 45);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitationFatherPresent, "checkBoxctrlMaternityVisitationFatherPresent", "Far", 248, 24, 45);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitationOthersPresent, "checkBoxctrlMaternityVisitationOthersPresent", "Andre", 296, 24, 55);
			this.SetupValidatingLabel(this.validatingPresentLabel, "validatingPresentLabel", 352, 26);
			this.SetupLabel(this.labelctrlMaternityVisitCreator, "labelctrlMaternityVisitCreator", "Af:", 424, 8, 28);
			this.SetupLabel(this.labelctrlMaternityVisitCreatorValue, "labelctrlMaternityVisitCreatorValue", "", 456, 8, 80);
			this.SetupLabel(this.labelctrlMaternityVisitCreateDate, "labelctrlMaternityVisitCreateDate", "Dato:", 424, 26, 32);
			this.SetupLabel(this.labelctrlMaternityVisitCreateDateValue, "labelctrlMaternityVisitCreateDateValue", "", 456, 26, 80);
			// 
			// panelMid
			// 
			this.panelMid.AutoScroll = true;
			this.panelMid.BackColor = Color.FromArgb(248, 254, 245);
			this.panelMid.Controls.Add(this.panelNutrition);
			this.panelMid.Controls.Add(this.panelContact);
			this.panelMid.Controls.Add(this.panelExAndObs);
			this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelMid.Name = "panelMid";
			this.panelMid.TabIndex = 1;
			// 
			// panelExAndObs
			// 
			this.panelExAndObs.Location = new Point(8, 8);
			this.panelExAndObs.Name = "panelExAndObs";
			this.panelExAndObs.Size = new Size(660, 160);
			this.panelExAndObs.TabIndex = 0;
			this.panelExAndObs.BackColor = Color.FromArgb(245, 251, 242);
			this.panelExAndObs.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelExAndObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelExAndObs.Controls.Add(this.labelctrlMaternityVisitExAndObs);
			this.SetupLabel(this.labelctrlMaternityVisitExAndObs, "labelctrlMaternityVisitExAndObs", "Undersøgelser og observationer", 8, 8, 120);
			this.labelctrlMaternityVisitExAndObs.Size = new Size(120, 30);
			this.panelExAndObs.Controls.Add(this.validatingExAndObsLabel);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsNoComments);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsCyanotic);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsMottled);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsIcteric);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsSearchReflex);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsCleft);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsTightTongues);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsSkin);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsNavel);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsUrination);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsStool);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsOther);
			this.panelExAndObs.Controls.Add(this.labelctrlMaternityVisitExAndObsComment);
			this.panelExAndObs.Controls.Add(this.textBoxctrlMaternityVisitExAndObsComment);
			this.panelExAndObs.Controls.Add(this.checkBoxctrlMaternityVisitExAndObsReferred);
			this.SetupValidatingLabel(this.validatingExAndObsLabel, "validatingExAndObsLabel", 126, 22);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsNoComments, "checkBoxctrlMaternityVisitExAndObsNoComments", "Ingen bemærkninger", 140, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsCyanotic, "checkBoxctrlMaternityVisitExAndObsCyanotic", "Cyanotisk", 140, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsMottled, "checkBoxctrlMaternityVisitExAndObsMottled", "Marmoreret", 140, 64, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsIcteric, "checkBoxctrlMaternityVisitExAndObsIcteric", "Icterisk", 140, 86, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsSearchReflex, "checkBoxctrlMaternityVisitExAndObsSearchReflex", "Sutte / søgerefleks", 290, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsCleft, "checkBoxctrlMaternityVisitExAndObsCleft", "Læbe / ganespalte", 290, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsTightTongues, "checkBoxctrlMaternityVisitExAndObsTightTongues", "Stramt tungebånd", 290, 64, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsSkin, "checkBoxctrlMaternityVisitExAndObsSkin", "Hud", 290, 86, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsNavel, "checkBoxctrlMaternityVisitExAndObsNavel", "Navle", 440, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsUrination, "checkBoxctrlMaternityVisitExAndObsUrination", "Vandladning", 440, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsStool, "checkBoxctrlMaternityVisitExAndObsStool", "Afføring", 440, 64, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsOther, "checkBoxctrlMaternityVisitExAndObsOther", "Andet", 440, 86, 145);
			this.SetupLabel(this.labelctrlMaternityVisitExAndObsComment, "labelctrlMaternityVisitExAndObsComment", "Bemærkninger", 140, 112, 90);
			this.SetupTextBox(this.textBoxctrlMaternityVisitExAndObsComment, "textBoxctrlMaternityVisitExAndObsComment", 230, 110, 330);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitExAndObsReferred, "checkBoxctrlMaternityVisitExAndObsReferred", "Henvist", 570, 110, 80);
			this.checkBoxctrlMaternityVisitExAndObsNoComments.CheckedChanged += new System.EventHandler(this.checkBoxExAndObsNoComments_CheckedChanged);
			// 
			// panelContact
			// 
			this.panelContact.Location = new Point(8, 176);
			this.panelContact.Name = "panelContact";
			this.panelContact.Size = new Size(660, 116);
			this.panelContact.TabIndex = 1;
			this.panelContact.BackColor = Color.FromArgb(245, 251, 242);
			this.panelContact.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelContact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelContact.Controls.Add(this.labelctrlMaternityVisitContact);
			this.SetupLabel(this.labelctrlMaternityVisitContact, "labelctrlMaternityVisitContact", "Kontakt", 8, 8, 120);
			this.labelctrlMaternityVisitContact.Size = new Size(120, 30);
			this.panelContact.Controls.Add(this.validatingContactLabel);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactNoComments);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactLax);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactReactionOnStimuli);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactQuivers);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactOther);
			this.panelContact.Controls.Add(this.labelctrlMaternityVisitContactComment);
			this.panelContact.Controls.Add(this.textBoxctrlMaternityVisitContactComment);
			this.panelContact.Controls.Add(this.checkBoxctrlMaternityVisitContactReferred);
			this.SetupValidatingLabel(this.validatingContactLabel, "validatingContactLabel", 126, 22);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactNoComments, "checkBoxctrlMaternityVisitContactNoComments", "Ingen bemærkninger", 140, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactLax, "checkBoxctrlMaternityVisitContactLax", "Sløv / slap", 140, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactReactionOnStimuli, "checkBoxctrlMaternityVisitContactReactionOnStimuli", "Reaktion på stimuli", 290, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactQuivers, "checkBoxctrlMaternityVisitContactQuivers", "Sitrer", 290, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactOther, "checkBoxctrlMaternityVisitContactOther", "Andet", 440, 20, 145);
			this.SetupLabel(this.labelctrlMaternityVisitContactComment, "labelctrlMaternityVisitContactComment", "Bemærkninger", 140, 70, 90);
			this.SetupTextBox(this.textBoxctrlMaternityVisitContactComment, "textBoxctrlMaternityVisitContactComment", 230, 68, 330);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitContactReferred, "checkBoxctrlMaternityVisitContactReferred", "Henvist", 570, 68, 80);
			this.checkBoxctrlMaternityVisitContactNoComments.CheckedChanged += new System.EventHandler(this.checkBoxContactNoComments_CheckedChanged);
			// 
			// panelNutrition
			// 
			this.panelNutrition.Location = new Point(8, 300);
			this.panelNutrition.Name = "panelNutrition";
			this.panelNutrition.Size = new Size(660, 138);
			this.panelNutrition.TabIndex = 2;
			this.panelNutrition.BackColor = Color.FromArgb(245, 251, 242);
			this.panelNutrition.BorderColor = Color.FromArgb(89, 216, 128);
			this.panelNutrition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelNutrition.Controls.Add(this.labelctrlMaternityVisitNutrition);
			this.SetupLabel(this.labelctrlMaternityVisitNutrition, "labelctrlMaternityVisitNutrition", "Spisning og ernæring", 8, 8, 120);
			this.labelctrlMaternityVisitNutrition.Size = new Size(120, 30);
			this.panelNutrition.Controls.Add(this.validatingNutritionLabel);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionNoComments);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionAdditionMme);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionOnlyMme);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionRegurgitation);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionFeedingTechnique);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionMealFrequency);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionOther);
			this.panelNutrition.Controls.Add(this.labelctrlMaternityVisitNutritionComment);
			this.panelNutrition.Controls.Add(this.textBoxctrlMaternityVisitNutritionComment);
			this.panelNutrition.Controls.Add(this.checkBoxctrlMaternityVisitNutritionReferred);
			this.SetupValidatingLabel(this.validatingNutritionLabel, "validatingNutritionLabel", 126, 22);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionNoComments, "checkBoxctrlMaternityVisitNutritionNoComments", "Ingen bemærkninger", 140, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionAdditionMme, "checkBoxctrlMaternityVisitNutritionAdditionMme", "Tilskud af MME", 140, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionOnlyMme, "checkBoxctrlMaternityVisitNutritionOnlyMme", "Udelukkende MME", 140, 64, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionRegurgitation, "checkBoxctrlMaternityVisitNutritionRegurgitation", "Gylp", 290, 20, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionFeedingTechnique, "checkBoxctrlMaternityVisitNutritionFeedingTechnique", "Sutteteknik", 290, 42, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionMealFrequency, "checkBoxctrlMaternityVisitNutritionMealFrequency", "Måltidshyppighed", 290, 64, 145);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionOther, "checkBoxctrlMaternityVisitNutritionOther", "Andet", 440, 20, 145);
			this.SetupLabel(this.labelctrlMaternityVisitNutritionComment, "labelctrlMaternityVisitNutritionComment", "Bemærkninger", 140, 92, 90);
			this.SetupTextBox(this.textBoxctrlMaternityVisitNutritionComment, "textBoxctrlMaternityVisitNutritionComment", 230, 90, 330);
			this.SetupCheckBox(this.checkBoxctrlMaternityVisitNutritionReferred, "checkBoxctrlMaternityVisitNutritionReferred", "Henvist", 570, 90, 80);
			this.checkBoxctrlMaternityVisitNutritionNoComments.CheckedChanged += new System.EventHandler(this.checkBoxNutritionNoComments_CheckedChanged);
			// 
			// panelBottom
			// 
			this.panelBottom.BackColor = Color.FromArgb(223, 242, 219);
			this.panelBottom.Controls.Add(this.buttonctrlMaternityVisitSave);
			this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelBottom.Name = "panelBottom";
			this.panelBottom.Size = new Size(680, 34);
			this.panelBottom.TabIndex = 2;
			// 
			// buttonctrlMaternityVisitSave
			// 
			this.buttonctrlMaternityVisitSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.buttonctrlMaternityVisitSave.BackColor = Color.FromArgb(230, 248, 227);
			this.buttonctrlMaternityVisitSave.Location = new Point(572, 7);
			this.buttonctrlMaternityVisitSave.Name = "buttonctrlMaternityVisitSave";
			this.buttonctrlMaternityVisitSave.Size = new Size(96, 20);
			this.buttonctrlMaternityVisitSave.TabIndex = 0;
			this.buttonctrlMaternityVisitSave.Text = "&Gem";
			this.buttonctrlMaternityVisitSave.UseVisualStyleBackColor = false;
			this.buttonctrlMaternityVisitSave.Click += new System.EventHandler(this.buttonctrlMaternityVisitSave_Click);
			// 
			// guiWatcher1
			// 
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// maternityVisitErrorProvider
			// 
			this.maternityVisitErrorProvider.ContainerControl = this;
			// 
			// MaternityVisitControl
			// 
			this.BackColor = Color.FromArgb(248, 254, 245);
			this.Controls.Add(this.panelMid);
			this.Controls.Add(this.panelBottom);
			this.Controls.Add(this.panelTop);
			this.Name = "MaternityVisitControl";
			this.Size = new Size(680, 520);
			this.panelTop.ResumeLayout(false);
			this.panelExAndObs.ResumeLayout(false);
			this.panelContact.ResumeLayout(false);
			this.panelNutrition.ResumeLayout(false);
			this.panelMid.ResumeLayout(false);
			this.panelBottom.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.maternityVisitErrorProvider)).EndInit();
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Gives every label the same font, transparent background and 16-pixel height, so callers
		/// pass only position, width and text. Section headings are set to 30 pixels high
		/// afterwards, giving two lines of room.
		/// </summary>
		private void SetupLabel(PrireRel.ObdeRa.Controls.Label label, string name, string text, int x, int y, int width)
		{
			label.BackColor = Color.Transparent;
			label.Font = new Font("Verdana", 7F);
			label.Location = new Point(x, y);
			label.Name = name;
			label.Size = new Size(width, 16);
			label.Text = text;
		}

		/// <summary>
		/// Validating on an empty label re-runs the whole IsValid check rather than only this
		/// group's.
		/// </summary>
		private void SetupValidatingLabel(PrireRel.ObdeRa.Controls.Label label, string name, int x, int y)
		{
			this.SetupLabel(label, name, "", x, y, 10);
			label.Validating += new CancelEventHandler(this.validatingSETLabel_Validating);
		}

		/// <summary>
		/// Registering with guiWatcher1 makes each tick count as a content change, and
		/// ContentChanged is what the owner uses to enable Save.
		/// </summary>
		private void SetupCheckBox(PrireRel.ObdeRa.Controls.CheckBox checkBox, string name, string text, int x, int y, int width)
		{
			checkBox.BackColor = Color.Transparent;
			checkBox.Font = new Font("Verdana", 7F);
			checkBox.Location = new Point(x, y);
			checkBox.Name = name;
			checkBox.Size = new Size(width, 18);
			checkBox.Text = text;
			this.guiWatcher1.SetNotifyOnChange(checkBox, true);
		}

		/// <summary>
		/// Comment boxes are registered with guiWatcher1 like the check boxes, so typing also
		/// counts as a change.
		/// </summary>
		private void SetupTextBox(PrireRel.ObdeRa.Controls.TextBox textBox, string name, int x, int y, int width)
		{
			textBox.Font = new Font("Verdana", 7F);
			textBox.Location = new Point(x, y);
			textBox.Name = name;
			textBox.Size = new Size(width, 19);
			this.guiWatcher1.SetNotifyOnChange(textBox, true);
		}

		#endregion

		/// <summary>
		/// The owner subscribes to this event and does the saving; the event is raised without a
		/// null check, so a handler must be attached before the button can be clicked.
		/// </summary>
		internal event EventHandler Save;

		private void buttonctrlMaternityVisitSave_Click(object sender, EventArgs e)
		{
			Save(sender, e);
		}

		internal event EventHandler ContentChanged;

		/// <summary>
		/// Forwards guiWatcher1's notice unchanged; like Save, the event needs a subscriber by the
		/// time any watched control is edited.
		/// </summary>
		private void guiWatcher1_ContentChanged(object sender, EventArgs e)
		{
			ContentChanged(sender, e);
		}

		/// <summary>
		/// A stored schema can be saved again only while journal editing of its documented date is
		/// allowed, and then only after a change; a new schema can be saved once something changed.
		/// </summary>
		internal void ConfigureSchemaSaveOption(JournalSchemaMaternityVisitDataObject obj, bool hasContentChanged)
		{
			if (obj != null)
			{
				// When editing is not allowed, hasContentChanged is ignored, so no edit can enable
				// Save on such a schema.
				if (UIHelper.AllowJournalEdit(obj.Documented))
					buttonctrlMaternityVisitSave.Enabled = hasContentChanged;
				else
					buttonctrlMaternityVisitSave.Enabled = false;
			}
			else
			{
				buttonctrlMaternityVisitSave.Enabled = hasContentChanged;
			}
		}

		/// <summary>
		/// Used for a new schema in place of fillGUI; only the visit date gets a value (today), and
		/// every box stays unticked.
		/// </summary>
		internal void initializeGUI()
		{
			this.simpleDateTimePickerctrlMaternityVisitationdate.Value = DateTime.Today;
		}

		/// <summary>
		/// Copies a stored schema into the controls, header first, then the presence boxes, then
		/// each section with its "no comments" box before its findings.
		/// </summary>
		internal void fillGUI(JournalSchemaMaternityVisitDataObject obj)
		{
			// A creator id that matches no person shows "?" and logs a warning instead of failing
			// the load.
			DentistObject dentistObj = (DentistObject)(DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString()));
			if (dentistObj == null)
			{
				log.Warn("No dentist found for id " + obj.DocumentedBy);
				labelctrlMaternityVisitCreatorValue.Text = "?";
			}
			else
				labelctrlMaternityVisitCreatorValue.Text = dentistObj.Initials;
			// The creation date is shown as day-month-year with a four-digit year, unlike the
			// two-digit date picker.
			labelctrlMaternityVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

			simpleDateTimePickerctrlMaternityVisitationdate.Value = obj.VisitationDate;
			// These fields are compared with == true, so a null value leaves the box unticked; the
			// findings below are read through IsTrue instead.
			checkBoxctrlMaternityVisitationMotherPresent.Checked = obj.PresentMother == true;
			checkBoxctrlMaternityVisitationFatherPresent.Checked = obj.PresentFather == true;
			checkBoxctrlMaternityVisitationOthersPresent.Checked = obj.PresentOthers == true;

			// Ticking "no comments" here runs its CheckedChanged handler, which clears and
			// disables the section's findings and comment. The stored values assigned next then
			// overwrite the cleared ones, while the controls stay disabled.
			checkBoxctrlMaternityVisitExAndObsNoComments.Checked = obj.ExAndObsNoComments == true;
			checkBoxctrlMaternityVisitExAndObsCyanotic.Checked = obj.ExAndObsCyanotic.IsTrue;
			checkBoxctrlMaternityVisitExAndObsMottled.Checked = obj.ExAndObsMottled.IsTrue;
			checkBoxctrlMaternityVisitExAndObsIcteric.Checked = obj.ExAndObsIcteric.IsTrue;
			checkBoxctrlMaternityVisitExAndObsSearchReflex.Checked = obj.ExAndObsSearchReflex.IsTrue;
			checkBoxctrlMaternityVisitExAndObsCleft.Checked = obj.ExAndObsCleft.IsTrue;
			checkBoxctrlMaternityVisitExAndObsTightTongues.Checked = obj.ExAndObsTightTongues.IsTrue;
			checkBoxctrlMaternityVisitExAndObsSkin.Checked = obj.ExAndObsSkin.IsTrue;
			checkBoxctrlMaternityVisitExAndObsNavel.Checked = obj.ExAndObsNavel.IsTrue;
			checkBoxctrlMaternityVisitExAndObsUrination.Checked = obj.ExAndObsUrination.IsTrue;
			checkBoxctrlMaternityVisitExAndObsStool.Checked = obj.ExAndObsStool.IsTrue;
			checkBoxctrlMaternityVisitExAndObsOther.Checked = obj.ExAndObsOther.IsTrue;
			textBoxctrlMaternityVisitExAndObsComment.Text = obj.ExAndObsComment;
			checkBoxctrlMaternityVisitExAndObsReferred.Checked = obj.ExAndObsReferred.IsTrue;

			checkBoxctrlMaternityVisitContactNoComments.Checked = obj.ContactNoComments == true;
			checkBoxctrlMaternityVisitContactLax.Checked = obj.ContactLax.IsTrue;
			checkBoxctrlMaternityVisitContactReactionOnStimuli.Checked = obj.ContactReactionOnStimuli.IsTrue;
			checkBoxctrlMaternityVisitContactQuivers.Checked = obj.ContactQuivers.IsTrue;
			checkBoxctrlMaternityVisitContactOther.Checked = obj.ContactOther.IsTrue;
			textBoxctrlMaternityVisitContactComment.Text = obj.ContactComment;
			checkBoxctrlMaternityVisitContactReferred.Checked = obj.ContactReferred.IsTrue;

			checkBoxctrlMaternityVisitNutritionNoComments.Checked = obj.NutritionNoComments == true;
			checkBoxctrlMaternityVisitNutritionAdditionMme.Checked = obj.NutritionAdditionMme.IsTrue;
			checkBoxctrlMaternityVisitNutritionOnlyMme.Checked = obj.NutritionOnlyMme.IsTrue;
			checkBoxctrlMaternityVisitNutritionRegurgitation.Checked = obj.NutritionRegurgigation.IsTrue;
			checkBoxctrlMaternityVisitNutritionFeedingTechnique.Checked = obj.NutritionFeedingTechnique.IsTrue;
			checkBoxctrlMaternityVisitNutritionMealFrequency.Checked = obj.NutritionMealFrequency.IsTrue;
			checkBoxctrlMaternityVisitNutritionOther.Checked = obj.NutritionOther.IsTrue;
			textBoxctrlMaternityVisitNutritionComment.Text = obj.NutritionComment;
			checkBoxctrlMaternityVisitNutritionReferred.Checked = obj.NutritionReferred.IsTrue;
		}

		/// <summary>
		/// Writes every control into the given object and returns that same instance; nothing is
		/// checked here, so callers run IsValid first if they need complete data.
		/// </summary>
		internal JournalSchemaMaternityVisitDataObject fillDataObj(JournalSchemaMaternityVisitDataObject obj)
		{
			// The visit date is taken as the picker holds it, including the today default set by
			// initializeGUI.
			obj.VisitationDate = simpleDateTimePickerctrlMaternityVisitationdate.Value;
			obj.PresentMother = checkBoxctrlMaternityVisitationMotherPresent.Checked;
			obj.PresentFather = checkBoxctrlMaternityVisitationFatherPresent.Checked;
			obj.PresentOthers = checkBoxctrlMaternityVisitationOthersPresent.Checked;

			obj.ExAndObsNoComments = checkBoxctrlMaternityVisitExAndObsNoComments.Checked;
			// The checked state of each finding is assigned straight to the object's field, for
			// the findings as well as for the "no comments" and presence fields.
			obj.ExAndObsCyanotic = checkBoxctrlMaternityVisitExAndObsCyanotic.Checked;
			obj.ExAndObsMottled = checkBoxctrlMaternityVisitExAndObsMottled.Checked;
			obj.ExAndObsIcteric = checkBoxctrlMaternityVisitExAndObsIcteric.Checked;
			obj.ExAndObsSearchReflex = checkBoxctrlMaternityVisitExAndObsSearchReflex.Checked;
			obj.ExAndObsCleft = checkBoxctrlMaternityVisitExAndObsCleft.Checked;
			obj.ExAndObsTightTongues = checkBoxctrlMaternityVisitExAndObsTightTongues.Checked;
			obj.ExAndObsSkin = checkBoxctrlMaternityVisitExAndObsSkin.Checked;
			obj.ExAndObsNavel = checkBoxctrlMaternityVisitExAndObsNavel.Checked;
			obj.ExAndObsUrination = checkBoxctrlMaternityVisitExAndObsUrination.Checked;
			obj.ExAndObsStool = checkBoxctrlMaternityVisitExAndObsStool.Checked;
			obj.ExAndObsOther = checkBoxctrlMaternityVisitExAndObsOther.Checked;
			obj.ExAndObsComment = textBoxctrlMaternityVisitExAndObsComment.Text;
			obj.ExAndObsReferred = checkBoxctrlMaternityVisitExAndObsReferred.Checked;

			obj.ContactNoComments = checkBoxctrlMaternityVisitContactNoComments.Checked;
			obj.ContactLax = checkBoxctrlMaternityVisitContactLax.Checked;
			obj.ContactReactionOnStimuli = checkBoxctrlMaternityVisitContactReactionOnStimuli.Checked;
			obj.ContactQuivers = checkBoxctrlMaternityVisitContactQuivers.Checked;
			obj.ContactOther = checkBoxctrlMaternityVisitContactOther.Checked;
			obj.ContactComment = textBoxctrlMaternityVisitContactComment.Text;
			obj.ContactReferred = checkBoxctrlMaternityVisitContactReferred.Checked;

			obj.NutritionNoComments = checkBoxctrlMaternityVisitNutritionNoComments.Checked;
			obj.NutritionAdditionMme = checkBoxctrlMaternityVisitNutritionAdditionMme.Checked;
			obj.NutritionOnlyMme = checkBoxctrlMaternityVisitNutritionOnlyMme.Checked;
			obj.NutritionRegurgigation = checkBoxctrlMaternityVisitNutritionRegurgitation.Checked;
			obj.NutritionFeedingTechnique = checkBoxctrlMaternityVisitNutritionFeedingTechnique.Checked;
			obj.NutritionMealFrequency = checkBoxctrlMaternityVisitNutritionMealFrequency.Checked;
			obj.NutritionOther = checkBoxctrlMaternityVisitNutritionOther.Checked;
			obj.NutritionComment = textBoxctrlMaternityVisitNutritionComment.Text;
			obj.NutritionReferred = checkBoxctrlMaternityVisitNutritionReferred.Checked;

			return obj;
		}

		/// <summary>
		/// Someone must be marked present, and each section needs "no comments", a finding or a
		/// comment. The first gap found is marked and stops the check.
		/// </summary>
		internal bool IsValid()
		{
			// Clearing first removes a mark left by an earlier check, so a fixed group no longer
			// shows an error.
			maternityVisitErrorProvider.Clear();

			// At least one of mother, father or others must be ticked before any section is
			// checked.
			if (!(checkBoxctrlMaternityVisitationMotherPresent.Checked ||
				checkBoxctrlMaternityVisitationFatherPresent.Checked ||
				checkBoxctrlMaternityVisitationOthersPresent.Checked))
			{
				maternityVisitErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
				return false;
			}

			// A section passes if any box is ticked, "no comments" included, or if the comment has
			// text. For example, with nothing ticked and a comment of "x" it passes; with nothing
			// ticked and an empty comment it fails here and the later sections are not checked.
			if (!(checkBoxctrlMaternityVisitExAndObsNoComments.Checked ||
				checkBoxctrlMaternityVisitExAndObsCyanotic.Checked ||
				checkBoxctrlMaternityVisitExAndObsMottled.Checked ||
				checkBoxctrlMaternityVisitExAndObsIcteric.Checked ||
				checkBoxctrlMaternityVisitExAndObsSearchReflex.Checked ||
				checkBoxctrlMaternityVisitExAndObsCleft.Checked ||
				checkBoxctrlMaternityVisitExAndObsTightTongues.Checked ||
				checkBoxctrlMaternityVisitExAndObsSkin.Checked ||
				checkBoxctrlMaternityVisitExAndObsNavel.Checked ||
				checkBoxctrlMaternityVisitExAndObsUrination.Checked ||
				checkBoxctrlMaternityVisitExAndObsStool.Checked ||
				checkBoxctrlMaternityVisitExAndObsOther.Checked) &&
				(textBoxctrlMaternityVisitExAndObsComment.Text.Length == 0))
			{
				maternityVisitErrorProvider.SetError(validatingExAndObsLabel, "Mangler at udfylde");
				return false;
			}

			if (!(checkBoxctrlMaternityVisitContactNoComments.Checked ||
				checkBoxctrlMaternityVisitContactLax.Checked ||
				checkBoxctrlMaternityVisitContactReactionOnStimuli.Checked ||
				checkBoxctrlMaternityVisitContactQuivers.Checked ||
				checkBoxctrlMaternityVisitContactOther.Checked) &&
				(textBoxctrlMaternityVisitContactComment.Text.Length == 0))
			{
				maternityVisitErrorProvider.SetError(validatingContactLabel, "Mangler at udfylde");
				return false;
			}

			if (!(checkBoxctrlMaternityVisitNutritionNoComments.Checked ||
				checkBoxctrlMaternityVisitNutritionAdditionMme.Checked ||
				checkBoxctrlMaternityVisitNutritionOnlyMme.Checked ||
				checkBoxctrlMaternityVisitNutritionRegurgitation.Checked ||
				checkBoxctrlMaternityVisitNutritionFeedingTechnique.Checked ||
				checkBoxctrlMaternityVisitNutritionMealFrequency.Checked ||
				checkBoxctrlMaternityVisitNutritionOther.Checked) &&
				(textBoxctrlMaternityVisitNutritionComment.Text.Length == 0))
			{
				maternityVisitErrorProvider.SetError(validatingNutritionLabel, "Mangler at udfylde");
				return false;
			}

			// Reached only when all four groups pass, with the error provider left clear.
			return true;
		}

		/// <summary>
		/// Empties the four marker labels so they take no visible space apart from the error icon.
		/// </summary>
		private void setValidatingLabels()
		{
			this.validatingPresentLabel.Text = "";
			this.validatingExAndObsLabel.Text = "";
			this.validatingContactLabel.Text = "";
			this.validatingNutritionLabel.Text = "";
		}

		/// <summary>
		/// e.Cancel is never set, so a failed check shows the mark but does not hold focus.
		/// </summary>
		private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
		{
			this.IsValid();
		}

		/// <summary>
		/// True when any of the three sections is referred; a section locked by "no comments"
		/// always counts as not referred, because locking clears its box.
		/// </summary>
		internal bool IsReferred()
		{
			return checkBoxctrlMaternityVisitExAndObsReferred.Checked ||
				checkBoxctrlMaternityVisitContactReferred.Checked ||
				checkBoxctrlMaternityVisitNutritionReferred.Checked;
		}

		/// <summary>
		/// "No comments" clears and locks the findings and the comment of its section.
		/// </summary>
		private void SetSectionLocked(bool locked, PrireRel.ObdeRa.Controls.TextBox comment, params PrireRel.ObdeRa.Controls.CheckBox[] findings)
		{
			// Unlocking only re-enables the findings and the comment; values cleared while the
			// section was locked are not restored.
			foreach (PrireRel.ObdeRa.Controls.CheckBox finding in findings)
			{
				if (locked)
					finding.Checked = false;
				finding.Enabled = !locked;
			}
			if (locked)
				comment.Text = "";
			comment.Enabled = !locked;
		}

		/// <summary>
		/// The list includes the Henvist box, so it is cleared and locked along with the findings.
		/// </summary>
		private void checkBoxExAndObsNoComments_CheckedChanged(object sender, EventArgs e)
		{
			SetSectionLocked(checkBoxctrlMaternityVisitExAndObsNoComments.Checked, textBoxctrlMaternityVisitExAndObsComment,
				checkBoxctrlMaternityVisitExAndObsCyanotic, checkBoxctrlMaternityVisitExAndObsMottled, checkBoxctrlMaternityVisitExAndObsIcteric,
				checkBoxctrlMaternityVisitExAndObsSearchReflex, checkBoxctrlMaternityVisitExAndObsCleft, checkBoxctrlMaternityVisitExAndObsTightTongues,
				checkBoxctrlMaternityVisitExAndObsSkin, checkBoxctrlMaternityVisitExAndObsNavel, checkBoxctrlMaternityVisitExAndObsUrination,
				checkBoxctrlMaternityVisitExAndObsStool, checkBoxctrlMaternityVisitExAndObsOther, checkBoxctrlMaternityVisitExAndObsReferred);
		}

		/// <summary>
		/// Same lock for the contact section: four findings and its Henvist box.
		/// </summary>
		private void checkBoxContactNoComments_CheckedChanged(object sender, EventArgs e)
		{
			SetSectionLocked(checkBoxctrlMaternityVisitContactNoComments.Checked, textBoxctrlMaternityVisitContactComment,
				checkBoxctrlMaternityVisitContactLax, checkBoxctrlMaternityVisitContactReactionOnStimuli, checkBoxctrlMaternityVisitContactQuivers,
				checkBoxctrlMaternityVisitContactOther, checkBoxctrlMaternityVisitContactReferred);
		}

		/// <summary>
		/// Same lock for the nutrition section: six findings and its Henvist box.
		/// </summary>
		private void checkBoxNutritionNoComments_CheckedChanged(object sender, EventArgs e)
		{
			SetSectionLocked(checkBoxctrlMaternityVisitNutritionNoComments.Checked, textBoxctrlMaternityVisitNutritionComment,
				checkBoxctrlMaternityVisitNutritionAdditionMme, checkBoxctrlMaternityVisitNutritionOnlyMme, checkBoxctrlMaternityVisitNutritionRegurgitation,
				checkBoxctrlMaternityVisitNutritionFeedingTechnique, checkBoxctrlMaternityVisitNutritionMealFrequency, checkBoxctrlMaternityVisitNutritionOther,
				checkBoxctrlMaternityVisitNutritionReferred);
		}
	}
}
