/*
 * A modal dialog that records four yes/no breastfeeding answers, each with an explanation text, in
 * a child's diet journal for the 2-3 month visit. The constructor loads the child's active diet
 * course and its newest data object through a DietBusinessManager, then copies those values into
 * the controls. Every checkbox or text change re-runs the validity check, which enables Save only
 * when all four questions are answered and each required explanation is filled in. Saving never
 * edits the loaded record: it creates a new data object on the same course, carries over the
 * earlier fields, writes the four answers from the form and saves it.
 */
using System;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.UI;

namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
	public class FormTwoMonthVisitDietPopup : System.Windows.Forms.Form
	{
		#region Controls

		internal PrireRel.ObdeRa.Controls.GroupBox groupBoxNutritionEating;

		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutrionDifficulties;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionLaidBreast;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionExperience;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionMotherIntend;

		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionDifficulties;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionLaidBreast;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionExperience;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionMotherIntend;

		internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionDifficultiesIfYes;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionDifficultiesIfYes;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionLaidBreastIfNo;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionLaidBreastIfNo;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionExperienceIfYes;
		internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionExperienceIfYes;
		internal PrireRel.ObdeRa.Controls.Label labelDietNutritionMotherIntendIfNoWhy;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDietNutritionMotherIntendIfNoWhy;
		private System.Windows.Forms.Label label1;
		internal PrireRel.ObdeRa.Controls.Label label2;
		public PrireRel.ObdeRa.Controls.Button buttonCreateClassSave;
		public PrireRel.ObdeRa.Controls.Button buttonCreateClassCancel;

		#endregion

		#region Initialize
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Static so that the static helpers logField and FillSchemaDataFromGUI can log as well;
		/// the logger is named after the declaring type, found by reflection.
		/// </summary>
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		private ChildObject _childObject;

		/// <summary>
		/// Created on the first call to GetDietDataObject and reused after that, so the course
		/// lookup runs only once per form.
		/// </summary>
		private DietBusinessManager _BM;
		private JournalSchemaCourseObject _course;
		private JournalSchemaDataHeaderObject _createdHeader;
		/// <summary>
		/// The newest header for the course; its data object becomes _dietData, which is the source
		/// for both the initial form values and the fields carried over on save.
		/// </summary>
		private JournalSchemaDataHeaderObject _lastchangeHeader;

		/// <summary>
		/// Stays null when the course has no headers yet; FillGUI then shows a blank form and
		/// PrepareSchemaDataForSave takes its helper branch.
		/// </summary>
		private JournalSchemaDietDataObject _dietData;

		/// <summary>
		/// InitializeComponent runs before the null check, so the controls already exist if the
		/// constructor throws. GetDietDataObject must come before FillGUI because FillGUI reads
		/// _dietData.
		/// </summary>
		public FormTwoMonthVisitDietPopup(ChildObject obj)
		{
			_childObject = obj;

			InitializeComponent();

			if (_childObject == null)
			{
				throw new Exception("Der mangler et gyldigt 'Child' objekt");
			}

			GetDietDataObject();
			FillGUI();
		}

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

		/// <summary>
		/// Save's DialogResult is None so its click handler decides when to close; Cancel's
		/// DialogResult closes the form without calling Save. AcceptButton makes Enter run the save
		/// handler.
		/// </summary>
		private void InitializeComponent()
		{
			this.groupBoxNutritionEating = new PrireRel.ObdeRa.Controls.GroupBox();
			this.CheckBoxYesNoDietNutrionDifficulties = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.CheckBoxYesNoDietNutritionLaidBreast = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.CheckBoxYesNoDietNutritionExperience = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.CheckBoxYesNoDietNutritionMotherIntend = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.LabelDietNutritionDifficulties = new PrireRel.ObdeRa.Controls.Label();
			this.LabelDietNutritionLaidBreast = new PrireRel.ObdeRa.Controls.Label();
			this.LabelDietNutritionExperience = new PrireRel.ObdeRa.Controls.Label();
			this.LabelDietNutritionMotherIntend = new PrireRel.ObdeRa.Controls.Label();
			this.TextBoxDietNutritionDifficultiesIfYes = new PrireRel.ObdeRa.Controls.TextBox();
			this.LabelDietNutritionDifficultiesIfYes = new PrireRel.ObdeRa.Controls.Label();
			this.TextBoxDietNutritionLaidBreastIfNo = new PrireRel.ObdeRa.Controls.TextBox();
			this.LabelDietNutritionLaidBreastIfNo = new PrireRel.ObdeRa.Controls.Label();
			this.TextBoxDietNutritionExperienceIfYes = new PrireRel.ObdeRa.Controls.TextBox();
			this.LabelDietNutritionExperienceIfYes = new PrireRel.ObdeRa.Controls.Label();
			this.labelDietNutritionMotherIntendIfNoWhy = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxDietNutritionMotherIntendIfNoWhy = new PrireRel.ObdeRa.Controls.TextBox();
			this.label1 = new System.Windows.Forms.Label();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.buttonCreateClassSave = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCreateClassCancel = new PrireRel.ObdeRa.Controls.Button();
			this.groupBoxNutritionEating.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBoxNutritionEating
			// 
			this.groupBoxNutritionEating.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutrionDifficulties);
			this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionLaidBreast);
			this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionExperience);
			this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionMotherIntend);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionDifficulties);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionLaidBreast);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionExperience);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionMotherIntend);
			this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionDifficultiesIfYes);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionDifficultiesIfYes);
			this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionLaidBreastIfNo);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionLaidBreastIfNo);
			this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionExperienceIfYes);
			this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionExperienceIfYes);
			this.groupBoxNutritionEating.Controls.Add(this.labelDietNutritionMotherIntendIfNoWhy);
			this.groupBoxNutritionEating.Controls.Add(this.textBoxDietNutritionMotherIntendIfNoWhy);
			this.groupBoxNutritionEating.Location = new System.Drawing.Point(8, 56);
			this.groupBoxNutritionEating.Name = "groupBoxNutritionEating";
			this.groupBoxNutritionEating.Size = new System.Drawing.Size(440, 248);
			this.groupBoxNutritionEating.TabIndex = 1;
			this.groupBoxNutritionEating.TabStop = false;
			this.groupBoxNutritionEating.Text = "Ernæring og spisning";
			// 
			// CheckBoxYesNoDietNutrionDifficulties
			// 
			this.CheckBoxYesNoDietNutrionDifficulties.BackColor = System.Drawing.Color.White;
			this.CheckBoxYesNoDietNutrionDifficulties.Location = new System.Drawing.Point(344, 192);
			this.CheckBoxYesNoDietNutrionDifficulties.Name = "CheckBoxYesNoDietNutrionDifficulties";
			this.CheckBoxYesNoDietNutrionDifficulties.Size = new System.Drawing.Size(88, 16);
			this.CheckBoxYesNoDietNutrionDifficulties.TabIndex = 9;
			this.CheckBoxYesNoDietNutrionDifficulties.UseMorFarLabels = false;
			this.CheckBoxYesNoDietNutrionDifficulties.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.CheckBoxYesNoDietNutrionDifficulties.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutrionDifficulties_ValueChanged);
			// 
			// CheckBoxYesNoDietNutritionLaidBreast
			// 
			this.CheckBoxYesNoDietNutritionLaidBreast.BackColor = System.Drawing.Color.White;
			this.CheckBoxYesNoDietNutritionLaidBreast.Location = new System.Drawing.Point(344, 136);
			this.CheckBoxYesNoDietNutritionLaidBreast.Name = "CheckBoxYesNoDietNutritionLaidBreast";
			this.CheckBoxYesNoDietNutritionLaidBreast.Size = new System.Drawing.Size(88, 16);
			this.CheckBoxYesNoDietNutritionLaidBreast.TabIndex = 7;
			this.CheckBoxYesNoDietNutritionLaidBreast.UseMorFarLabels = false;
			this.CheckBoxYesNoDietNutritionLaidBreast.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.CheckBoxYesNoDietNutritionLaidBreast.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionLaidBreast_ValueChanged);
			// 
			// CheckBoxYesNoDietNutritionExperience
			// 
			this.CheckBoxYesNoDietNutritionExperience.BackColor = System.Drawing.Color.White;
			this.CheckBoxYesNoDietNutritionExperience.Location = new System.Drawing.Point(344, 80);
			this.CheckBoxYesNoDietNutritionExperience.Name = "CheckBoxYesNoDietNutritionExperience";
			this.CheckBoxYesNoDietNutritionExperience.Size = new System.Drawing.Size(88, 16);
			this.CheckBoxYesNoDietNutritionExperience.TabIndex = 5;
			this.CheckBoxYesNoDietNutritionExperience.UseMorFarLabels = false;
			this.CheckBoxYesNoDietNutritionExperience.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.CheckBoxYesNoDietNutritionExperience.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionExperience_ValueChanged);
			// 
			// CheckBoxYesNoDietNutritionMotherIntend
			// 
			this.CheckBoxYesNoDietNutritionMotherIntend.BackColor = System.Drawing.Color.White;
			this.CheckBoxYesNoDietNutritionMotherIntend.Location = new System.Drawing.Point(344, 24);
			this.CheckBoxYesNoDietNutritionMotherIntend.Name = "CheckBoxYesNoDietNutritionMotherIntend";
			this.CheckBoxYesNoDietNutritionMotherIntend.Size = new System.Drawing.Size(88, 16);
			this.CheckBoxYesNoDietNutritionMotherIntend.TabIndex = 1;
			this.CheckBoxYesNoDietNutritionMotherIntend.UseMorFarLabels = false;
			this.CheckBoxYesNoDietNutritionMotherIntend.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.CheckBoxYesNoDietNutritionMotherIntend.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionMotherIntend_ValueChanged);
			// 
			// LabelDietNutritionDifficulties
			// 
			this.LabelDietNutritionDifficulties.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionDifficulties.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionDifficulties.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionDifficulties.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionDifficulties.Location = new System.Drawing.Point(8, 200);
			this.LabelDietNutritionDifficulties.Name = "LabelDietNutritionDifficulties";
			this.LabelDietNutritionDifficulties.Size = new System.Drawing.Size(272, 16);
			this.LabelDietNutritionDifficulties.TabIndex = 33;
			this.LabelDietNutritionDifficulties.Text = "Vanskeligheder med etablering af amningen";
			// 
			// LabelDietNutritionLaidBreast
			// 
			this.LabelDietNutritionLaidBreast.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionLaidBreast.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionLaidBreast.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionLaidBreast.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionLaidBreast.Location = new System.Drawing.Point(8, 144);
			this.LabelDietNutritionLaidBreast.Name = "LabelDietNutritionLaidBreast";
			this.LabelDietNutritionLaidBreast.Size = new System.Drawing.Size(272, 16);
			this.LabelDietNutritionLaidBreast.TabIndex = 31;
			this.LabelDietNutritionLaidBreast.Text = "Lagt til brystet indenfor de første 2 timer efter fødslen";
			// 
			// LabelDietNutritionExperience
			// 
			this.LabelDietNutritionExperience.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionExperience.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionExperience.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionExperience.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionExperience.Location = new System.Drawing.Point(8, 88);
			this.LabelDietNutritionExperience.Name = "LabelDietNutritionExperience";
			this.LabelDietNutritionExperience.Size = new System.Drawing.Size(272, 16);
			this.LabelDietNutritionExperience.TabIndex = 29;
			this.LabelDietNutritionExperience.Text = "Erfaring og viden om amning";
			// 
			// LabelDietNutritionMotherIntend
			// 
			this.LabelDietNutritionMotherIntend.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionMotherIntend.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionMotherIntend.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionMotherIntend.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionMotherIntend.Location = new System.Drawing.Point(8, 32);
			this.LabelDietNutritionMotherIntend.Name = "LabelDietNutritionMotherIntend";
			this.LabelDietNutritionMotherIntend.Size = new System.Drawing.Size(272, 16);
			this.LabelDietNutritionMotherIntend.TabIndex = 27;
			this.LabelDietNutritionMotherIntend.Text = "Ønsker mor at amme";
			// 
			// TextBoxDietNutritionDifficultiesIfYes
			// 
			this.TextBoxDietNutritionDifficultiesIfYes.AutoSize = false;
			this.TextBoxDietNutritionDifficultiesIfYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxDietNutritionDifficultiesIfYes.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxDietNutritionDifficultiesIfYes.Location = new System.Drawing.Point(128, 216);
			this.TextBoxDietNutritionDifficultiesIfYes.MaxLength = 255;
			this.TextBoxDietNutritionDifficultiesIfYes.Name = "TextBoxDietNutritionDifficultiesIfYes";
			this.TextBoxDietNutritionDifficultiesIfYes.Size = new System.Drawing.Size(304, 16);
			this.TextBoxDietNutritionDifficultiesIfYes.TabIndex = 10;
			this.TextBoxDietNutritionDifficultiesIfYes.Text = "";
			this.TextBoxDietNutritionDifficultiesIfYes.TextChanged += new System.EventHandler(this.TextBoxDietNutritionDifficultiesIfYes_TextChanged);
			// 
			// LabelDietNutritionDifficultiesIfYes
			// 
			this.LabelDietNutritionDifficultiesIfYes.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionDifficultiesIfYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionDifficultiesIfYes.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionDifficultiesIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionDifficultiesIfYes.Location = new System.Drawing.Point(8, 216);
			this.LabelDietNutritionDifficultiesIfYes.Name = "LabelDietNutritionDifficultiesIfYes";
			this.LabelDietNutritionDifficultiesIfYes.Size = new System.Drawing.Size(72, 16);
			this.LabelDietNutritionDifficultiesIfYes.TabIndex = 17;
			this.LabelDietNutritionDifficultiesIfYes.Text = "Hvis ja, hvilke";
			// 
			// TextBoxDietNutritionLaidBreastIfNo
			// 
			this.TextBoxDietNutritionLaidBreastIfNo.AutoSize = false;
			this.TextBoxDietNutritionLaidBreastIfNo.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxDietNutritionLaidBreastIfNo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxDietNutritionLaidBreastIfNo.Location = new System.Drawing.Point(128, 160);
			this.TextBoxDietNutritionLaidBreastIfNo.MaxLength = 255;
			this.TextBoxDietNutritionLaidBreastIfNo.Name = "TextBoxDietNutritionLaidBreastIfNo";
			this.TextBoxDietNutritionLaidBreastIfNo.Size = new System.Drawing.Size(304, 16);
			this.TextBoxDietNutritionLaidBreastIfNo.TabIndex = 8;
			this.TextBoxDietNutritionLaidBreastIfNo.Text = "";
			this.TextBoxDietNutritionLaidBreastIfNo.TextChanged += new System.EventHandler(this.TextBoxDietNutritionLaidBreastIfNo_TextChanged);
			// 
			// LabelDietNutritionLaidBreastIfNo
			// 
			this.LabelDietNutritionLaidBreastIfNo.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionLaidBreastIfNo.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionLaidBreastIfNo.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionLaidBreastIfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionLaidBreastIfNo.Location = new System.Drawing.Point(8, 160);
			this.LabelDietNutritionLaidBreastIfNo.Name = "LabelDietNutritionLaidBreastIfNo";
			this.LabelDietNutritionLaidBreastIfNo.Size = new System.Drawing.Size(120, 16);
			this.LabelDietNutritionLaidBreastIfNo.TabIndex = 12;
			this.LabelDietNutritionLaidBreastIfNo.Text = "Hvis nej, hvorfor ikke";
			// 
			// TextBoxDietNutritionExperienceIfYes
			// 
			this.TextBoxDietNutritionExperienceIfYes.AutoSize = false;
			this.TextBoxDietNutritionExperienceIfYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxDietNutritionExperienceIfYes.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxDietNutritionExperienceIfYes.Location = new System.Drawing.Point(128, 104);
			this.TextBoxDietNutritionExperienceIfYes.MaxLength = 255;
			this.TextBoxDietNutritionExperienceIfYes.Name = "TextBoxDietNutritionExperienceIfYes";
			this.TextBoxDietNutritionExperienceIfYes.Size = new System.Drawing.Size(304, 16);
			this.TextBoxDietNutritionExperienceIfYes.TabIndex = 6;
			this.TextBoxDietNutritionExperienceIfYes.Text = "";
			this.TextBoxDietNutritionExperienceIfYes.TextChanged += new System.EventHandler(this.TextBoxDietNutritionExperienceIfYes_TextChanged);
			// 
			// LabelDietNutritionExperienceIfYes
			// 
			this.LabelDietNutritionExperienceIfYes.BackColor = System.Drawing.Color.Transparent;
			this.LabelDietNutritionExperienceIfYes.Font = new System.Drawing.Font("Verdana", 7F);
			this.LabelDietNutritionExperienceIfYes.ForeColor = System.Drawing.Color.Black;
			this.LabelDietNutritionExperienceIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelDietNutritionExperienceIfYes.Location = new System.Drawing.Point(8, 104);
			this.LabelDietNutritionExperienceIfYes.Name = "LabelDietNutritionExperienceIfYes";
			this.LabelDietNutritionExperienceIfYes.Size = new System.Drawing.Size(72, 16);
			this.LabelDietNutritionExperienceIfYes.TabIndex = 7;
			this.LabelDietNutritionExperienceIfYes.Text = "Hvis ja, hvilke";
			// 
			// labelDietNutritionMotherIntendIfNoWhy
			// 
			this.labelDietNutritionMotherIntendIfNoWhy.BackColor = System.Drawing.Color.Transparent;
			this.labelDietNutritionMotherIntendIfNoWhy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelDietNutritionMotherIntendIfNoWhy.ForeColor = System.Drawing.Color.Black;
			this.labelDietNutritionMotherIntendIfNoWhy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelDietNutritionMotherIntendIfNoWhy.Location = new System.Drawing.Point(8, 48);
			this.labelDietNutritionMotherIntendIfNoWhy.Name = "labelDietNutritionMotherIntendIfNoWhy";
			this.labelDietNutritionMotherIntendIfNoWhy.Size = new System.Drawing.Size(88, 16);
			this.labelDietNutritionMotherIntendIfNoWhy.TabIndex = 2;
			this.labelDietNutritionMotherIntendIfNoWhy.Text = "Hvis nej, årsag";
			// 
			// textBoxDietNutritionMotherIntendIfNoWhy
			// 
			this.textBoxDietNutritionMotherIntendIfNoWhy.AutoSize = false;
			this.textBoxDietNutritionMotherIntendIfNoWhy.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDietNutritionMotherIntendIfNoWhy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxDietNutritionMotherIntendIfNoWhy.Location = new System.Drawing.Point(128, 48);
			this.textBoxDietNutritionMotherIntendIfNoWhy.MaxLength = 255;
			this.textBoxDietNutritionMotherIntendIfNoWhy.Name = "textBoxDietNutritionMotherIntendIfNoWhy";
			this.textBoxDietNutritionMotherIntendIfNoWhy.Size = new System.Drawing.Size(304, 16);
			this.textBoxDietNutritionMotherIntendIfNoWhy.TabIndex = 3;
			this.textBoxDietNutritionMotherIntendIfNoWhy.Text = "";
			this.textBoxDietNutritionMotherIntendIfNoWhy.TextChanged += new System.EventHandler(this.textBoxDietNutritionMotherIntendIfNoWhy_TextChanged);
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
			this.label1.Dock = System.Windows.Forms.DockStyle.Top;
			this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
			this.label1.ForeColor = System.Drawing.Color.White;
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(0, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(458, 16);
			this.label1.TabIndex = 3;
			this.label1.Text = "Kost ved 2-3 mdr. besøget";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label2.Location = new System.Drawing.Point(8, 24);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(440, 32);
			this.label2.TabIndex = 4;
			this.label2.Text = "Ved 2-3 mdr. besøget skal følgende felter udfyldes.";
			// 
			// buttonCreateClassSave
			// 
			this.buttonCreateClassSave.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Right;
			this.buttonCreateClassSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonCreateClassSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCreateClassSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCreateClassSave.Location = new System.Drawing.Point(272, 320);
			this.buttonCreateClassSave.Name = "buttonCreateClassSave";
			this.buttonCreateClassSave.Size = new System.Drawing.Size(80, 20);
			this.buttonCreateClassSave.TabIndex = 5;
			this.buttonCreateClassSave.Text = "&Gem";
			this.buttonCreateClassSave.Click += new System.EventHandler(this.buttonCreateClassSave_Click);
			// 
			// buttonCreateClassCancel
			// 
			this.buttonCreateClassCancel.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Right;
			this.buttonCreateClassCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonCreateClassCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCreateClassCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCreateClassCancel.Location = new System.Drawing.Point(360, 320);
			this.buttonCreateClassCancel.Name = "buttonCreateClassCancel";
			this.buttonCreateClassCancel.Size = new System.Drawing.Size(80, 20);
			this.buttonCreateClassCancel.TabIndex = 6;
			this.buttonCreateClassCancel.Text = "&Annuller";
			// 
			// FormTwoMonthVisitDietPopup
			// 
			this.AcceptButton = this.buttonCreateClassSave;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCreateClassCancel;
			this.ClientSize = new System.Drawing.Size(458, 352);
			this.Controls.Add(this.buttonCreateClassSave);
			this.Controls.Add(this.buttonCreateClassCancel);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.groupBoxNutritionEating);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmDiet";
			this.ShowInTaskbar = false;
			this.Text = "Kost";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.groupBoxNutritionEating.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		/// <summary>
		/// Looks up the active course only while _BM is null, but reads the headers again on every
		/// call. With several active courses, index 0 is used.
		/// </summary>
		private void GetDietDataObject()
		{
			if (_BM == null)
			{
				log.Debug("New businessManager alliocated for child " + _childObject.ChildId);

				_BM = new DietBusinessManager(_childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

				JournalSchemaCourseObject[] core = _BM.getActiveCourses();
				if (core.Length == 0)
				{
					log.Debug("Allocating new course");
					// When no course is active, a new one is created in progress status and owned
					// by the current user.
					_course = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Kostskema");
				}
				else
				{
					log.Debug("Using existing course. Using nr 0 of " + core.Length);
					_course = core[0];
				}
			}

			// Example: three headers give _createdHeader = hd[0] and _lastchangeHeader = hd[2],
			// and the log reads "2'th header".
			JournalSchemaDataHeaderObject[] hd = _BM.getHeaders(_course);
			if (hd.Length > 0)
			{
				log.Debug("Found " + hd.Length + " headers. Using nr 0 for creation"); _createdHeader = hd[0];
				_lastchangeHeader = hd[hd.Length-1];

				log.Debug("Loading dataobject for the " + (hd.Length - 1) + "'th header");
				_dietData = (JournalSchemaDietDataObject)_BM.getDataObject(_lastchangeHeader);
			}
			else
			{
				log.Debug("No headers for this course yet");
			}
		}


		/// <summary>
		/// Clears every field to empty or undetermined first, so a null _dietData leaves a blank
		/// form instead of control defaults.
		/// </summary>
		private void FillGUI()
		{
			//Reset groupbox
			TextBoxDietNutritionDifficultiesIfYes.Text = "";
			TextBoxDietNutritionLaidBreastIfNo.Text = "";
			TextBoxDietNutritionExperienceIfYes.Text = "";
			textBoxDietNutritionMotherIntendIfNoWhy.Text = "";
			
			CheckBoxYesNoDietNutritionMotherIntend.Value = choices.undetermined;
			CheckBoxYesNoDietNutritionExperience.Value = choices.undetermined;
			CheckBoxYesNoDietNutritionLaidBreast.Value = choices.undetermined;
			CheckBoxYesNoDietNutrionDifficulties.Value = choices.undetermined;

			if (_dietData != null)
			{
				log.Debug("Setting UI fields from Object");
				TextBoxDietNutritionDifficultiesIfYes.Text = _dietData.DifficultiesWithBreastfeedingText;
				TextBoxDietNutritionLaidBreastIfNo.Text = _dietData.PutToBreastWithingTwoHoursText;
				TextBoxDietNutritionExperienceIfYes.Text = _dietData.ExperienceWithBreastFeedingText;
				textBoxDietNutritionMotherIntendIfNoWhy.Text = _dietData.MotherWantsToBreastFeedText;
				CheckBoxYesNoDietNutritionMotherIntend.Value = UIHelper.TristateToChoice(_dietData.MotherWantsToBreastFeed);
				CheckBoxYesNoDietNutritionExperience.Value = UIHelper.TristateToChoice(_dietData.ExperienceWithBreastFeeding);
				CheckBoxYesNoDietNutritionLaidBreast.Value = UIHelper.TristateToChoice(_dietData.PutToBreastWithingTwoHours);
				CheckBoxYesNoDietNutrionDifficulties.Value = UIHelper.TristateToChoice(_dietData.DifficultiesWithBreastfeeding);
			}

			// Run last so that the Save button reflects the loaded values; a blank form leaves it
			// disabled because undetermined answers fail IsValid.
			EnableSaveButton();
		}

		/// <summary>
		/// Debug tracing used only by FillSchemaDataFromGUI, and only when debug logging is
		/// enabled.
		/// </summary>
		private static void logField(System.Windows.Forms.TextBox tb)
		{ 
			log.Debug(tb.Name + " : " + tb.Text);
		}

		private static void logField(PrireRel.ObdeRa.Controls.CheckBoxYesNo ctrl)
			{ 
			log.Debug(ctrl.Name + " + " + ctrl.Value.ToString());
		}

		/// <summary>
		/// Each save adds a new data object to the course rather than changing _dietData; the next
		/// load then picks it up as the newest header.
		/// </summary>
		public void Save()
		{
			log.Info("User called 'Save' on frmDiet");

			JournalSchemaDietDataObject newDatObject = (JournalSchemaDietDataObject)_BM.newDataObject();

			newDatObject.Course = _course;

			// Preparation must come before the GUI fill, so that the form's four answers and texts
			// overwrite anything preparation put in those fields.
			PrepareSchemaDataForSave(newDatObject, _dietData);

			FillSchemaDataFromGUI(this, newDatObject);

			log.Debug("Saving data");

			_BM.save(newDatObject);
		}

		/// <summary>
		/// With earlier data, ten non-breastfeeding fields are copied (iron, MME, vitamins, text,
		/// visitation date); the four breastfeeding answers are left for the form to supply.
		/// </summary>
		private static void PrepareSchemaDataForSave(JournalSchemaDietDataObject newData, JournalSchemaDietDataObject existingData)
		{
			if (existingData != null)
			{
				//Kopier over hvad der evt er defineret fra første besøg
				newData.Iron = existingData.Iron;
				newData.IronText = existingData.IronText;
				newData.MMEDuringHospitilzation = existingData.MMEDuringHospitilzation;
				newData.MMEDuringHospitilzationText = existingData.MMEDuringHospitilzationText;
				newData.MMEMonths = existingData.MMEMonths;
				newData.MMEWeeks = existingData.MMEWeeks;
				newData.Text = existingData.Text;
				newData.VisitationDate = existingData.VisitationDate;
				newData.Vitamins = existingData.Vitamins;
				newData.VitaminsText = existingData.VitaminsText;
			}
			else
			{
				// Hvis der ikke findes et eksisterende schema, kan afkrydsinger i 2-3 allerede være sat
				// Dette skal overføres til det nye schema
				ChildUIHelper.PrepareNewJournalSchemaDietDataObject(newData);
			}
		}

		/// <summary>
		/// Static and given the form explicitly; it writes four texts as they are and converts the
		/// four checkbox choices with UIHelper.ChoiceToTristate.
		/// </summary>
		private static void FillSchemaDataFromGUI(FormTwoMonthVisitDietPopup form, JournalSchemaDietDataObject data)
		{
			log.Debug("Filling object from screen");

			//Kun til debug
			if (log.IsDebugEnabled)
			{
				log.Debug("=====================================");

				logField(form.TextBoxDietNutritionDifficultiesIfYes);
				logField(form.TextBoxDietNutritionLaidBreastIfNo);
				logField(form.TextBoxDietNutritionExperienceIfYes);
				logField(form.textBoxDietNutritionMotherIntendIfNoWhy);

				logField(form.CheckBoxYesNoDietNutritionMotherIntend);
				logField(form.CheckBoxYesNoDietNutritionExperience);
				logField(form.CheckBoxYesNoDietNutritionLaidBreast);
				logField(form.CheckBoxYesNoDietNutrionDifficulties);
			}

			data.DifficultiesWithBreastfeedingText = form.TextBoxDietNutritionDifficultiesIfYes.Text;

			data.PutToBreastWithingTwoHoursText = form.TextBoxDietNutritionLaidBreastIfNo.Text;

			data.ExperienceWithBreastFeedingText = form.TextBoxDietNutritionExperienceIfYes.Text;

			data.MotherWantsToBreastFeedText = form.textBoxDietNutritionMotherIntendIfNoWhy.Text;

			data.MotherWantsToBreastFeed = UIHelper.ChoiceToTristate(form.CheckBoxYesNoDietNutritionMotherIntend.Value);

			data.ExperienceWithBreastFeeding = UIHelper.ChoiceToTristate(form.CheckBoxYesNoDietNutritionExperience.Value);

			data.PutToBreastWithingTwoHours = UIHelper.ChoiceToTristate(form.CheckBoxYesNoDietNutritionLaidBreast.Value);

			data.DifficultiesWithBreastfeeding = UIHelper.ChoiceToTristate(form.CheckBoxYesNoDietNutrionDifficulties.Value);
		}
		#endregion

		#region Events

		/// <summary>
		/// Here the explanation box is needed only for a "no" answer. Any other value disables the
		/// box and clears it, so stale text is neither saved nor counted by IsValid.
		/// </summary>
		private void ctrlCheckBoxYesNoDietNutritionMotherIntend_ValueChanged(object sender, EventArgs e)
		{
			if (CheckBoxYesNoDietNutritionMotherIntend.Value == choices.no)
			{
				textBoxDietNutritionMotherIntendIfNoWhy.Enabled = true;
			}
			else
			{
				textBoxDietNutritionMotherIntendIfNoWhy.Enabled = false;
				textBoxDietNutritionMotherIntendIfNoWhy.Text = "";
			}
			EnableSaveButton();
		}
		/// <summary>
		/// Unlike the "mother intends" question, the explanation here is needed for "yes"; other
		/// values disable and clear it.
		/// </summary>
		private void ctrlCheckBoxYesNoDietNutritionExperience_ValueChanged(object sender, EventArgs e)
		{
			if (CheckBoxYesNoDietNutritionExperience.Value == choices.yes)
			{
				TextBoxDietNutritionExperienceIfYes.Enabled = true;
			}
			else
			{
				TextBoxDietNutritionExperienceIfYes.Enabled = false;
				TextBoxDietNutritionExperienceIfYes.Text = "";
			}
			EnableSaveButton();
		}
		/// <summary>
		/// The explanation is needed for "no", as with the first question.
		/// </summary>
		private void ctrlCheckBoxYesNoDietNutritionLaidBreast_ValueChanged(object sender, EventArgs e)
		{
			if (CheckBoxYesNoDietNutritionLaidBreast.Value == choices.no)
			{
				TextBoxDietNutritionLaidBreastIfNo.Enabled = true;
			}
			else
			{
				TextBoxDietNutritionLaidBreastIfNo.Enabled = false;
				TextBoxDietNutritionLaidBreastIfNo.Text = "";
			}
			EnableSaveButton();
		}

		/// <summary>
		/// The explanation is needed for "yes", as with the experience question.
		/// </summary>
		private void ctrlCheckBoxYesNoDietNutrionDifficulties_ValueChanged(object sender, EventArgs e)
		{
			if (CheckBoxYesNoDietNutrionDifficulties.Value == choices.yes)
			{
				TextBoxDietNutritionDifficultiesIfYes.Enabled = true;
			}
			else
			{
				TextBoxDietNutritionDifficultiesIfYes.Enabled = false;
				TextBoxDietNutritionDifficultiesIfYes.Text = "";
			}
			EnableSaveButton();
		}


		private void EnableSaveButton()
		{
			buttonCreateClassSave.Enabled = IsValid();
		}

		/// <summary>
		/// Each of the four questions must be answered, and an answer that needs an explanation
		/// must have non-empty text; undetermined always fails. Example: Difficulties yes with
		/// empty text gives false; Difficulties no, LaidBreast yes, Experience no, and MotherIntend
		/// no with "x" gives true.
		/// </summary>
		private bool IsValid()
		{
			if (CheckBoxYesNoDietNutrionDifficulties.Value == choices.no ||
				(CheckBoxYesNoDietNutrionDifficulties.Value == choices.yes && TextBoxDietNutritionDifficultiesIfYes.Text.Length > 0))
			{
				if (CheckBoxYesNoDietNutritionLaidBreast.Value == choices.yes ||
					(CheckBoxYesNoDietNutritionLaidBreast.Value == choices.no && TextBoxDietNutritionLaidBreastIfNo.Text.Length > 0))
				{
					if (CheckBoxYesNoDietNutritionExperience.Value == choices.no ||
						(CheckBoxYesNoDietNutritionExperience.Value == choices.yes && TextBoxDietNutritionExperienceIfYes.Text.Length > 0))
					{
						if (CheckBoxYesNoDietNutritionMotherIntend.Value == choices.yes ||
							(CheckBoxYesNoDietNutritionMotherIntend.Value == choices.no && textBoxDietNutritionMotherIntendIfNoWhy.Text.Length > 0))
						{
							return true;
						}
					}
				}
			}
			return false;
		}

		/// <summary>
		/// The four TextChanged handlers re-check validity on every keystroke, so Save turns on as
		/// soon as the first character of a required explanation is typed.
		/// </summary>
		private void textBoxDietNutritionMotherIntendIfNoWhy_TextChanged(object sender, System.EventArgs e)
		{
			EnableSaveButton();
		}

		private void TextBoxDietNutritionExperienceIfYes_TextChanged(object sender, System.EventArgs e)
		{
			EnableSaveButton();
		}

		private void TextBoxDietNutritionLaidBreastIfNo_TextChanged(object sender, System.EventArgs e)
		{
			EnableSaveButton();
		}

		private void TextBoxDietNutritionDifficultiesIfYes_TextChanged(object sender, System.EventArgs e)
		{
			EnableSaveButton();
		}


		// Gem og luk formular
		private void buttonCreateClassSave_Click(object sender, System.EventArgs e)
		{
			// Validity is checked again here because Enter reaches this handler through
			// AcceptButton; the dialog closes with OK whether or not Save ran.
			if (IsValid())
			{
				Save();
			}
			this.DialogResult = DialogResult.OK;
			this.Close();
		}
		#endregion
	}
}
