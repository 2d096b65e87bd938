/*
 * A Windows Forms user control that lays out a pregnancy-visit form made of labelled panels with
 * check boxes, text boxes, a combo box and date pickers. The constructor builds the controls
 * through InitializeComponent and then runs init, which prepares the validation labels and
 * attaches one shared CheckedChanged handler to three groups of check boxes. Dispose releases the
 * component container before the base control is disposed. The ContentChanged event and the
 * guiWatcher1 field are declared here but are not used in this file.
 */
using System;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
	public partial class PregnancySchemaControl : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// The fields are internal, so other code in the same assembly can read and set the form's
		/// values directly instead of going through properties. Most controls are named after the
		/// section they belong to, such as PrePreg, PreBir, CurPreg, Mother, Family, Expectations,
		/// Contacts or BirthPlace.
		/// </summary>
		internal Panel panelTop;
		internal DateTimePicker DateTimePickerPersonalRelationPregnancyVisitDate;
		internal Label LabelPersonalRelationPregnancyCreateDate;
		internal Label labelCreator;
		/// <summary>
		/// These three check boxes record who attended the visit. They are not tied together, so
		/// any mix of them can be checked.
		/// </summary>
		internal CheckBox checkBoxPersonalRelationPregnancyOthersPresent;
		internal CheckBox checkBoxPersonalRelationPregnancyFatherPresent;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherPresent;
		internal Label labelPersonalRelationPregnancPresent;
		internal Label labelPersonalRelationPregnancyVisitDate;
		internal Label labelPersonalRelationPregnancyVisit;
		internal Panel panel8;
		internal CheckBox CheckBoxPersonalRelationPregnancyPreBirNoComments;
		internal Label LabelPersonalRelationPregnancyPreBir2;
		internal Panel panel3;
		internal Label labelPersonalRelationPregnancyPreBir;
		internal Panel panel5;
		internal Label LabelPersonalRelationPregnancyPrePreg2;
		internal CheckBox checkBoxPersonalRelationPragnancyPrePregNoCom;
		internal Panel panel12;
		internal Label LabelPersonalRelationPrePreg;
		internal CheckBox checkBoxPersonalRelationPregnancyfamilyNoComments;
		internal Label labelPersonalRelationPregnancyFamily;
		internal Panel panelBottom;
		internal TextBox textBoxPersonalRelationPregnancyConclusion;
		internal Label labelPersonalRelationPregnancyConclusion;
		internal Button buttonPersonalRelationPregnancySave;
		internal System.Windows.Forms.Panel panelPregnancySchema;
		internal System.Windows.Forms.Panel panelPregnancySchemaDetail;
		internal Button buttonPersonalRelationPregnancyCreate;
		internal Panel panel15;
		internal Label labelPersonalRelationPregnancyBirthPlace;
		internal Panel panel16;
		internal Label labelPersonalRelationPregnancyContacts;
		internal Panel panel20;
		internal Label LabelPersonalRelationPregnancyCurPreg;
		internal CheckBox checkBoxPersonalRelationPregnancyCurPregNoComments;
		internal Panel panel21;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherNoComments;
		internal Label labelpersonalRelationPregnangcyMother;
		internal Panel panel25;
		internal CheckBox checkBoxPersonalRelationPregnancyExpectations;
		internal Label labelPersonalRelationPregnancyExpectations;
		internal Panel panel14;
		internal ComboBox ComboBoxPersonalRelationPregnancyBirthPlaceExpected;
		internal DateTimePicker DateTimePickerPersonalRelationPregnancyBirthPlaceDate;
		internal Label LabelPersonalRelationPregnancyBirthPlaceTerm;
		internal Label labelPersonalRelationPregnancyBirthPlaceExpected;
		internal Panel panel17;
		internal CheckBox CheckBoxPersonalRelationPregnancyContactsSocWorker;
		internal CheckBox checkBoxPersonalRelationPregnancyContactsClass;
		internal TextBox textBoxPersonalRelationPregnancyContactsOthers;
		internal CheckBox checkBoxPersonalRelationPregnancyContactSpecialist;
		internal CheckBox checkBoxPersonalRelationPregnancyContactDoctor;
		internal CheckBox checkBoxPersonalRelationPregnancyContactsMidwife;
		internal Panel panel22;
		internal CheckBox CheckBoxPersonalRelationPregnancyCurPregExperience;
		internal CheckBox CheckBoxPersonalRelationPregnancyCurPregComplication;
		internal CheckBox checkBoxPersonalRelationPregnancyCurPregOther;
		internal Label labelPersonalRelationPregnancyCurPregComments;
		internal TextBox textBoxPersonalRelationPregnancyCurPregComments;
		internal Panel panel23;
		internal TextBox TextBoxPersonalRelationPregnancyMotherComments;
		internal Label LabelPersonalRelationPregnancyMotherComments;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherOther;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherSad;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherlAnxious;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherSleep;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherFear;
		internal Panel panel24;
		internal Label labelPersonalrelationPregnancyExpectationsComments;
		internal TextBox textBoxPersonalRelationPregnancyExpectationsComments;
		internal CheckBox checkBoxPersonalRelationPregnancyExpectationsForChild;
		internal CheckBox checkBoxPersonalRelationPregnancyExpectationsChildhood;
		internal CheckBox checkBoxPersonalRelationExpectationsParentRole;
		internal CheckBox checkBoxPersonalRelationPregnancyExpectationsBreastfeeding;
		internal CheckBox checkBoxPersonalRelationExpectationsOther;
		internal Panel panel18;
		internal Panel panel19;
		internal Panel panel26;
		internal CheckBox checkBoxPersonalRelationPregnancyCurPregReferred;
		internal Panel panel27;
		internal CheckBox checkBoxPersonalRelationPregnancyMotherRefeered;
		internal Panel panel28;
		internal CheckBox checkBoxPersonalRelationPregnancyExperienceRefeered;
		internal Panel panel11;
		internal Panel panel7;
		/// <summary>
		/// The PrePreg Yes and No boxes, together with the NA box further down, form one of the
		/// groups that init wires to HandleForceSingleChoice.
		/// </summary>
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregNo;
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregYes;
		internal Panel panel6;
		internal TextBox textBoxPersonalRelationPregnancyPrePregComments;
		internal Label labelPersonalRelationPregnancyPrePregComments;
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregOther;
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregMentalCom;
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregPhysicalCom;
		internal Panel panel4;
		/// <summary>
		/// The PreBir Yes and No boxes, together with CheckBoxPersonalRelationPregnancyPreBirNA,
		/// form the second group that init wires to the shared handler.
		/// </summary>
		internal CheckBox CheckBoxPersonalRelationPregnancyPreBirNo;
		internal CheckBox CheckBoxPersonalRelationPregnancyPreBirYes;
		internal Panel panel2;
		internal Panel panel9;
		internal Panel panel10;
		internal Panel panel13;
		internal Panel panel32;
		internal Panel panel33;
		/// <summary>
		/// The Home and Clinic boxes form the third group that goes to HandleForceSingleChoice. It
		/// is the only group with two members instead of three.
		/// </summary>
		internal CheckBox checkBoxPersonalRelationPregnancyBirthPlaceHome;
		internal CheckBox checkBoxPersonalRelationPregnancyBirthPlaceClinic;
		internal Panel panel34;
		internal Panel panel35;
		internal Label label2;
		internal Panel panel1;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilySpecialCircumstances;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilyNetwork;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilyChildCare;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilyLostRelative;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilyOther;
		internal Label labelPersonalRelationPregnancyFamilyComments;
		internal TextBox textBoxPersonalRelationPregnancyFamilyComments;
		internal System.Windows.Forms.Panel panelPregSchemaMain;
		internal Panel panel29;
		internal Panel panel30;
		internal Panel panel31;
		internal Label label3;
		internal Panel panel36;
		internal TextBox textBoxPersonalRelationPregnancyPreBirComments;
		internal Label labelPersonalRelationPregnancyPreBirComments;
		internal CheckBox checkBoxPersonalRelationPregnancyPreBirOther;
		internal CheckBox checkBoxPersonalRelationPregnancyPreBirComplications;
		internal CheckBox checkBoxPersonalRelationPregnancyPreBirHasLostChild;
		internal CheckBox checkBoxPersonalRelationPregnancyContactsOthers;
		internal CheckBox checkBoxPersonalRelationPregnancyFamilyRefeered;
		/// <summary>
		/// These validating labels are private, unlike the input fields, so code outside the
		/// control cannot reach them. init passes them to setValidatingLabels before any event
		/// handler is attached.
		/// </summary>
		private Label validatingPresentLabel;
		/// <summary>
		/// A standard WinForms ErrorProvider. It shows an icon with a message next to whichever
		/// control an error is set on.
		/// </summary>
		private System.Windows.Forms.ErrorProvider pregnancyErrorProvider;
		private Label validatingPrePregLabel;
		private Label validatingPregPreBirth2Label;
		private Label validatingPregPreBirthLabel;
		private Label validatingPrePreg2Label;
		private Label validatingPregContactsLabel;
		private Label validatingPregFamilyLabel;
		private Label validatingPregExpecLabel;
		private Label validatingPregMotherLabel;
		private Label validatingPregCurPregLabel;
		internal Label labelPersonalRelationPregnancyCreationDateValue;
		internal CheckBox checkBoxPersonalRelationPregnancyPrePregNA;
		internal CheckBox CheckBoxPersonalRelationPregnancyPreBirNA;
		/// <summary>
		/// Code outside this class can subscribe to this event. Nothing in this file raises it, so
		/// a subscriber gets nothing from this file's code alone.
		/// </summary>
		internal event System.EventHandler ContentChanged;
		internal GUIWatcher guiWatcher1;
		/// <summary>
		/// The designer container for non-visual components. Dispose disposes it only when it is
		/// not null.
		/// </summary>
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// The order matters here. init subscribes to CheckedChanged on the check box fields, so
		/// InitializeComponent has to run first. Fields that have not been assigned yet are still
		/// null, and the += calls would then throw a NullReferenceException.
		/// </summary>
		public PregnancySchemaControl()
		{
			InitializeComponent();
			init();
		}

		private void init()
		{
			// The validation labels are set up before the handlers are attached. A CheckedChanged
			// raised later by the wiring or by user input then finds the labels already prepared.
			setValidatingLabels();

			// The same handler instance type goes to the PrePreg Yes, No and NA boxes. The handler
			// has to tell the groups apart by the sender argument, because one method serves all
			// eight boxes across three groups.
			this.checkBoxPersonalRelationPregnancyPrePregYes.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
			this.checkBoxPersonalRelationPregnancyPrePregNo.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
			this.checkBoxPersonalRelationPregnancyPrePregNA.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);

			// This is the second group of the shared handler: the PreBir Yes, No and NA boxes.
			// Adding a new choice box to a group means subscribing it here as well, otherwise the
			// handler never sees its changes.
			this.CheckBoxPersonalRelationPregnancyPreBirYes.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
			this.CheckBoxPersonalRelationPregnancyPreBirNo.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
			this.CheckBoxPersonalRelationPregnancyPreBirNA.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);

			// This is the third group, with only two members. Any handler logic that assumes three
			// options per group would not match this pair.
			this.checkBoxPersonalRelationPregnancyBirthPlaceHome.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
			this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.CheckedChanged += new System.EventHandler(HandleForceSingleChoice);
		}

		/// <summary>
		/// This is the standard dispose pattern. disposing is true when Dispose is called
		/// explicitly and false when called from a finalizer. In the finalizer case, managed
		/// components must not be touched, because they may already have been finalized.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			// The base call runs in both cases, so the control's own window handle and its child
			// controls are released even when disposing is false or components is null.
			base.Dispose(disposing);
		}
	}
}
