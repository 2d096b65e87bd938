/*
 * A Windows Forms user control for a trauma record. The first tab holds details, insurance,
 * examination and treatment fields, and the second tab holds a stack of consultation controls. Two
 * 13-row grids keep one tooth per row, with the tooth name in column 0. AddTooth fills the first
 * free row in both grids and unlocks that row's cells. Consultations get the anatomy ids of the
 * listed teeth, and their ContentChanged events are passed on as ControlChanged.
 * InitializeComponent must run before InitControl, because init configures the grids created
 * there.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using System.Linq;
using PrireRel.Journal;
using PrireRel.CybeTor.Journal.BM;

namespace PrireRel.CybeTor.Journal.UI.TraumaSchemaOld
{
	public class ctrlTraumaSchemaOld : System.Windows.Forms.UserControl
	{

		/// <summary>
		/// Created in InitializeComponent before any SetNotifyOnChange call. Every input field,
		/// both grids and both radio buttons are registered with it.
		/// </summary>
		public PrireRel.Controls.GUIWatcher guiWatcherTraumaSchema;
		private System.ComponentModel.IContainer components;

        internal PrireRel.Controls.Label LabelTitle;
        internal PrireRel.Controls.GroupBoxPanel GroupBoxPanelRight;
        internal PrireRel.Controls.GroupBox GroupBox2;
        internal PrireRel.Controls.Label Label12;
        internal PrireRel.Controls.Label Label11;
        internal PrireRel.Controls.Label Label10;
        internal PrireRel.Controls.Label Label9;
        internal PrireRel.Controls.Label Label8;
        internal PrireRel.Controls.Label Label7;
        internal PrireRel.Controls.Label Label6;
        internal PrireRel.Controls.Label Label5;
        internal PrireRel.Controls.GroupBox GroupBox4;
        internal PrireRel.Controls.Label Label20;
        internal PrireRel.Controls.Label Label21;
        internal PrireRel.Controls.Label Label22;
        internal PrireRel.Controls.Label Label23;
        internal PrireRel.Controls.Label Label24;
        internal PrireRel.Controls.TabControl TabControl1;
        internal System.Windows.Forms.TabPage TabPage1;
        internal System.Windows.Forms.TabPage TabPage2;
        internal PrireRel.Controls.GroupBoxPanel GroupBoxPanelLeft;
        internal PrireRel.Controls.GroupBox GroupBox3;
        internal PrireRel.Controls.Label Label19;
        internal PrireRel.Controls.Label Label18;
        internal PrireRel.Controls.Label Label17;
        internal PrireRel.Controls.Label Label16;
        internal PrireRel.Controls.Label Label15;
        internal PrireRel.Controls.Label Label14;
        internal PrireRel.Controls.Label Label13;
        internal PrireRel.Controls.GroupBox GroupBox1;
        internal PrireRel.Controls.Label Label4;
        internal PrireRel.Controls.Label Label3;
        internal PrireRel.Controls.Label Label2;
        internal PrireRel.Controls.Label Label1;
        internal System.Windows.Forms.Panel Panel1;
        internal PrireRel.Controls.Button Button1;
        internal System.Windows.Forms.Panel PanelConsultations;
        internal PrireRel.Controls.TextBox TextBoxNoter;
        internal PrireRel.Controls.TextBox TextBoxDentaleDiagnoser;
        internal PrireRel.Controls.TextBox TextBoxTetanus;
        internal PrireRel.Controls.TextBox TextBoxPenicillin;
        internal PrireRel.Controls.TextBox TextBoxHospital;
        internal PrireRel.Controls.TextBox TextBoxErstatning;
        internal PrireRel.Controls.CheckBox CheckBoxKopiTilHjemmet;
        internal PrireRel.Controls.DateTimePicker DateTimePickerBekraeftet;
        internal PrireRel.Controls.DateTimePicker DateTimePickerAnmeldt;
        internal PrireRel.Controls.TextBox TextBoxSkadeNr;
        internal PrireRel.Controls.TextBox TextBoxPoliceNr;
        internal PrireRel.Controls.TextBox TextBoxForsikringTlf;
        internal PrireRel.Controls.TextBox TextBoxForsikringAdresse;
        internal PrireRel.Controls.TextBox TextBoxForsikingNavn;
        internal PrireRel.Controls.TextBox TextBoxPladsforhold;
        internal PrireRel.Controls.TextBox TextBoxOverbid;
        internal PrireRel.Controls.TextBox TextBoxOkklusionFront;
        internal PrireRel.Controls.TextBox TextBoxOkklusionVenstre;
        internal PrireRel.Controls.TextBox TextBoxOkklusionHoejre;
        internal PrireRel.Controls.TextBox TextBoxKaebeFractur;
        internal PrireRel.Controls.TextBox TextBoxBloeddelsskade;
        internal PrireRel.Controls.RadioButton RadioButtonSkadenSketMere;
        internal PrireRel.Controls.RadioButton RadioButtonSkadenSketMindre;
        internal PrireRel.Controls.TextBox TextBoxHvordan;
        internal PrireRel.Controls.TextBox TextBoxSted;
        public PrireRel.Controls.Grid GridUndersoegelse;
        internal PrireRel.Controls.Button ButtonSelectTeeth;
        internal PrireRel.Controls.ComboBox ComboBoxToothSelector;
        public PrireRel.Controls.Grid GridTreatment;
        internal PrireRel.Controls.DateTimePicker DateTimePickerTime;
        internal PrireRel.Controls.DateTimePicker DateTimePickerDate;
        internal PrireRel.Controls.CheckBox CheckBoxAnmeldt;
        internal PrireRel.Controls.CheckBox CheckBoxBekraeftet;
        /// <summary>
        /// Backing field for MainFormChanged; nothing else in this class reads or writes it.
        /// </summary>
        private bool _MainFormChanged;
		/// <summary>
		/// Holds 15 entries, matching the 15 data columns after the tooth column in
		/// GridUndersoegelse. AddTooth uses only its Length, to unlock cells 1 through 15 of a row.
		/// </summary>
		private string[] gridUndersoegelseKlassIds = new string[] {"TMTDBAC008", "TMTDBAC009", 
				"TMTDBAC010", "TMTDBAC011", "TMTDBAC012", "TMTDBAC013", "TMTDBAC014", "TMTDBAC015", "TMTDBAC016", "TMTDBAC017", 
				"TMTDBAC018", "TMTDBAC019", "TMTDBAC020", "TMTDBAC021", "TMTDBAC022"};
		/// <summary>
		/// Holds 11 entries, matching the 11 treatment columns after the tooth column. AddTooth
		/// uses only its Length.
		/// </summary>
		private string[] gridTreatmentKlassIds = new string[] {"TMTDBAB005", "TMTDBAB006", 
				"TMTDBAB007", "TMTDBAB008", "TMTDBAB009", "TMTDBAB010", "TMTDBAB011", "TMTDBAB012", "TMTDBAB013", "TMTDBAB014", 
				"TMTDBAB015"};


        /// <summary>
        /// Holds consultations created through Button1. Button1_Click creates one only while this
        /// list is empty.
        /// </summary>
        internal ArrayList NewControlsSinceLast = new ArrayList();

		public ctrlTraumaSchemaOld()
		{


			// Must come first, because InitControl uses the grids and combo box built here.
			InitializeComponent( );
			InitControl();
		}


		protected override void Dispose(bool disposing)
		{
			if (disposing) {
				if (!(components == null)) {
					components.Dispose();
				}
			}
			
			base.Dispose(disposing);
		}

		/// <summary>
		/// Designer layout. The Anmeldt and Bekraeftet date pickers start hidden, and their check
		/// boxes' CheckStateChanged handlers show them.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent()
		{

			this.components = new System.ComponentModel.Container();
            this.LabelTitle = new PrireRel.Controls.Label();
            this.GroupBoxPanelRight = new PrireRel.Controls.GroupBoxPanel();
            this.GroupBox4 = new PrireRel.Controls.GroupBox();
            this.GridTreatment = new PrireRel.Controls.Grid();
            this.TextBoxNoter = new PrireRel.Controls.TextBox();
            this.Label24 = new PrireRel.Controls.Label();
            this.TextBoxDentaleDiagnoser = new PrireRel.Controls.TextBox();
            this.Label23 = new PrireRel.Controls.Label();
            this.TextBoxTetanus = new PrireRel.Controls.TextBox();
            this.Label22 = new PrireRel.Controls.Label();
            this.TextBoxPenicillin = new PrireRel.Controls.TextBox();
            this.Label21 = new PrireRel.Controls.Label();
            this.TextBoxHospital = new PrireRel.Controls.TextBox();
            this.Label20 = new PrireRel.Controls.Label();
            this.GroupBox2 = new PrireRel.Controls.GroupBox();
            this.DateTimePickerBekraeftet = new PrireRel.Controls.DateTimePicker();
            this.DateTimePickerAnmeldt = new PrireRel.Controls.DateTimePicker();
            this.CheckBoxBekraeftet = new PrireRel.Controls.CheckBox();
            this.CheckBoxAnmeldt = new PrireRel.Controls.CheckBox();
            this.TextBoxErstatning = new PrireRel.Controls.TextBox();
            this.Label12 = new PrireRel.Controls.Label();
            this.CheckBoxKopiTilHjemmet = new PrireRel.Controls.CheckBox();
            this.Label11 = new PrireRel.Controls.Label();
            this.Label10 = new PrireRel.Controls.Label();
            this.TextBoxSkadeNr = new PrireRel.Controls.TextBox();
            this.Label9 = new PrireRel.Controls.Label();
            this.TextBoxPoliceNr = new PrireRel.Controls.TextBox();
            this.Label8 = new PrireRel.Controls.Label();
            this.TextBoxForsikringTlf = new PrireRel.Controls.TextBox();
            this.Label7 = new PrireRel.Controls.Label();
            this.TextBoxForsikringAdresse = new PrireRel.Controls.TextBox();
            this.Label6 = new PrireRel.Controls.Label();
            this.TextBoxForsikingNavn = new PrireRel.Controls.TextBox();
            this.Label5 = new PrireRel.Controls.Label();
            this.TabControl1 = new PrireRel.Controls.TabControl();
            this.TabPage1 = new System.Windows.Forms.TabPage();
            this.GroupBoxPanelLeft = new PrireRel.Controls.GroupBoxPanel();
            this.GroupBox3 = new PrireRel.Controls.GroupBox();
            this.ComboBoxToothSelector = new PrireRel.Controls.ComboBox();
            this.ButtonSelectTeeth = new PrireRel.Controls.Button();
            this.TextBoxPladsforhold = new PrireRel.Controls.TextBox();
            this.Label19 = new PrireRel.Controls.Label();
            this.TextBoxOverbid = new PrireRel.Controls.TextBox();
            this.Label18 = new PrireRel.Controls.Label();
            this.TextBoxOkklusionFront = new PrireRel.Controls.TextBox();
            this.Label17 = new PrireRel.Controls.Label();
            this.TextBoxOkklusionVenstre = new PrireRel.Controls.TextBox();
            this.Label16 = new PrireRel.Controls.Label();
            this.TextBoxOkklusionHoejre = new PrireRel.Controls.TextBox();
            this.Label15 = new PrireRel.Controls.Label();
            this.TextBoxKaebeFractur = new PrireRel.Controls.TextBox();
            this.Label14 = new PrireRel.Controls.Label();
            this.GridUndersoegelse = new PrireRel.Controls.Grid();
            this.TextBoxBloeddelsskade = new PrireRel.Controls.TextBox();
            this.Label13 = new PrireRel.Controls.Label();
            this.GroupBox1 = new PrireRel.Controls.GroupBox();
            this.RadioButtonSkadenSketMere = new PrireRel.Controls.RadioButton();
            this.RadioButtonSkadenSketMindre = new PrireRel.Controls.RadioButton();
            this.DateTimePickerTime = new PrireRel.Controls.DateTimePicker();
            this.DateTimePickerDate = new PrireRel.Controls.DateTimePicker();
            this.Label4 = new PrireRel.Controls.Label();
            this.TextBoxHvordan = new PrireRel.Controls.TextBox();
            this.Label3 = new PrireRel.Controls.Label();
            this.TextBoxSted = new PrireRel.Controls.TextBox();
            this.Label2 = new PrireRel.Controls.Label();
            this.Label1 = new PrireRel.Controls.Label();
            this.TabPage2 = new System.Windows.Forms.TabPage();
            this.PanelConsultations = new System.Windows.Forms.Panel();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.Button1 = new PrireRel.Controls.Button();
            this.guiWatcherTraumaSchema = new PrireRel.Controls.GUIWatcher(this.components);
            this.GroupBoxPanelRight.SuspendLayout();
            this.GroupBox4.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.TabControl1.SuspendLayout();
            this.TabPage1.SuspendLayout();
            this.GroupBoxPanelLeft.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.TabPage2.SuspendLayout();
            this.Panel1.SuspendLayout();

            this.SuspendLayout();
            // 
            // LabelTitle
            // 
            this.LabelTitle.BackColor = System.Drawing.Color.Transparent;
			this.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top;
			this.LabelTitle.Font = new System.Drawing.Font("Verdana", 8f);
			this.LabelTitle.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
            this.LabelTitle.Location = new System.Drawing.Point(0, 0);
            this.LabelTitle.Name = "LabelTitle";
            this.LabelTitle.Size = new System.Drawing.Size(990, 8);
            this.LabelTitle.TabIndex = 0;
            this.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // GroupBoxPanelRight
            // 
            this.GroupBoxPanelRight.BackColor = System.Drawing.Color.Transparent;
			this.GroupBoxPanelRight.Controls.Add(this.GroupBox4);
			this.GroupBoxPanelRight.Controls.Add(this.GroupBox2);
			this.GroupBoxPanelRight.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GroupBoxPanelRight.Font = new System.Drawing.Font("Verdana", 8f);
            this.GroupBoxPanelRight.Location = new System.Drawing.Point(491, 0);
            this.GroupBoxPanelRight.Name = "GroupBoxPanelRight";
            this.GroupBoxPanelRight.Size = new System.Drawing.Size(491, 691);
            this.GroupBoxPanelRight.TabIndex = 2;
            // 
            // GroupBox4
            // 
            this.GroupBox4.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.GroupBox4.Controls.Add(this.GridTreatment);
			this.GroupBox4.Controls.Add(this.TextBoxNoter);
			this.GroupBox4.Controls.Add(this.Label24);
			this.GroupBox4.Controls.Add(this.TextBoxDentaleDiagnoser);
			this.GroupBox4.Controls.Add(this.Label23);
			this.GroupBox4.Controls.Add(this.TextBoxTetanus);
			this.GroupBox4.Controls.Add(this.Label22);
			this.GroupBox4.Controls.Add(this.TextBoxPenicillin);
			this.GroupBox4.Controls.Add(this.Label21);
			this.GroupBox4.Controls.Add(this.TextBoxHospital);
			this.GroupBox4.Controls.Add(this.Label20);
			this.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupBox4.Location = new System.Drawing.Point(1, 292);
            this.GroupBox4.Name = "GroupBox4";
            this.GroupBox4.Size = new System.Drawing.Size(489, 399);
            this.GroupBox4.TabIndex = 4;
            this.GroupBox4.TabStop = false;
            this.GroupBox4.Text = "&4 Behandlingsoversigt";
            // 
            // GridTreatment
            // 
			this.GridTreatment.Location = new System.Drawing.Point(16, 152);
			this.GridTreatment.Name = "GridTreatment";
			guiWatcherTraumaSchema.SetNotifyOnChange(GridTreatment, true);
			this.GridTreatment.Size = new System.Drawing.Size(464, 184);
			this.GridTreatment.TabIndex = 5;
			this.GridTreatment.ValueAlignment = HorizontalAlignment.Left;
			// 
			// TextBoxNoter
			// 
			this.TextBoxNoter.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxNoter.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxNoter.Location = new System.Drawing.Point(128, 344);
			this.TextBoxNoter.Multiline = true;
			this.TextBoxNoter.Name = "TextBoxNoter";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxNoter, true);
			this.TextBoxNoter.Size = new System.Drawing.Size(352, 32);
			this.TextBoxNoter.TabIndex = 32;
			this.TextBoxNoter.Text = "";
			// 
			// Label24
			// 
			this.Label24.BackColor = System.Drawing.Color.Transparent;
			this.Label24.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label24.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label24.Location = new System.Drawing.Point(8, 352);
			this.Label24.Name = "Label24";
			this.Label24.Size = new System.Drawing.Size(112, 24);
			this.Label24.TabIndex = 31;
			this.Label24.Text = "Bemærkninger";
			// 
			// TextBoxDentaleDiagnoser
			// 
			this.TextBoxDentaleDiagnoser.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxDentaleDiagnoser.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxDentaleDiagnoser.Location = new System.Drawing.Point(128, 120);
			this.TextBoxDentaleDiagnoser.Name = "TextBoxDentaleDiagnoser";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxDentaleDiagnoser, true);
			this.TextBoxDentaleDiagnoser.Size = new System.Drawing.Size(352, 20);
			this.TextBoxDentaleDiagnoser.TabIndex = 4;
			this.TextBoxDentaleDiagnoser.Text = "";
			// 
			// Label23
			// 
			this.Label23.BackColor = System.Drawing.Color.Transparent;
			this.Label23.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label23.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label23.Location = new System.Drawing.Point(8, 120);
			this.Label23.Name = "Label23";
			this.Label23.Size = new System.Drawing.Size(112, 24);
			this.Label23.TabIndex = 29;
			this.Label23.Text = "Dentale diagnoser";
			// 
			// TextBoxTetanus
			// 
			this.TextBoxTetanus.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxTetanus.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxTetanus.Location = new System.Drawing.Point(128, 88);
			this.TextBoxTetanus.Name = "TextBoxTetanus";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxTetanus, true);
			this.TextBoxTetanus.Size = new System.Drawing.Size(152, 20);
			this.TextBoxTetanus.TabIndex = 3;
			this.TextBoxTetanus.Text = "";
			// 
			// Label22
			// 
			this.Label22.BackColor = System.Drawing.Color.Transparent;
			this.Label22.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label22.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label22.Location = new System.Drawing.Point(8, 88);
			this.Label22.Name = "Label22";
			this.Label22.Size = new System.Drawing.Size(112, 24);
			this.Label22.TabIndex = 27;
			this.Label22.Text = "Tetanus";
			// 
			// TextBoxPenicillin
			// 
			this.TextBoxPenicillin.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxPenicillin.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxPenicillin.Location = new System.Drawing.Point(128, 56);
			this.TextBoxPenicillin.Name = "TextBoxPenicillin";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxPenicillin, true);
			this.TextBoxPenicillin.Size = new System.Drawing.Size(152, 20);
			this.TextBoxPenicillin.TabIndex = 2;
			this.TextBoxPenicillin.Text = "";
			// 
			// Label21
			// 
			this.Label21.BackColor = System.Drawing.Color.Transparent;
			this.Label21.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label21.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label21.Location = new System.Drawing.Point(8, 56);
			this.Label21.Name = "Label21";
			this.Label21.Size = new System.Drawing.Size(112, 24);
			this.Label21.TabIndex = 25;
			this.Label21.Text = "Penicillin";
			// 
			// TextBoxHospital
			// 
			this.TextBoxHospital.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxHospital.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxHospital.Location = new System.Drawing.Point(128, 24);
			this.TextBoxHospital.Name = "TextBoxHospital";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxHospital, true);
			this.TextBoxHospital.Size = new System.Drawing.Size(352, 20);
			this.TextBoxHospital.TabIndex = 1;
			this.TextBoxHospital.Text = "";
			// 
			// Label20
			// 
			this.Label20.BackColor = System.Drawing.Color.Transparent;
			this.Label20.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label20.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label20.Location = new System.Drawing.Point(8, 24);
			this.Label20.Name = "Label20";
			this.Label20.Size = new System.Drawing.Size(112, 24);
			this.Label20.TabIndex = 23;
			this.Label20.Text = "Nødhjælp/hospital";
			// 
			// GroupBox2
			// 
			this.GroupBox2.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.GroupBox2.Controls.Add(this.DateTimePickerBekraeftet);
			this.GroupBox2.Controls.Add(this.DateTimePickerAnmeldt);
			this.GroupBox2.Controls.Add(this.CheckBoxBekraeftet);
			this.GroupBox2.Controls.Add(this.CheckBoxAnmeldt);
			this.GroupBox2.Controls.Add(this.TextBoxErstatning);
			this.GroupBox2.Controls.Add(this.Label12);
			this.GroupBox2.Controls.Add(this.CheckBoxKopiTilHjemmet);
			this.GroupBox2.Controls.Add(this.Label11);
			this.GroupBox2.Controls.Add(this.Label10);
			this.GroupBox2.Controls.Add(this.TextBoxSkadeNr);
			this.GroupBox2.Controls.Add(this.Label9);
			this.GroupBox2.Controls.Add(this.TextBoxPoliceNr);
			this.GroupBox2.Controls.Add(this.Label8);
			this.GroupBox2.Controls.Add(this.TextBoxForsikringTlf);
			this.GroupBox2.Controls.Add(this.Label7);
			this.GroupBox2.Controls.Add(this.TextBoxForsikringAdresse);
			this.GroupBox2.Controls.Add(this.Label6);
			this.GroupBox2.Controls.Add(this.TextBoxForsikingNavn);
			this.GroupBox2.Controls.Add(this.Label5);
            this.GroupBox2.Location = new System.Drawing.Point(1, 0);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(489, 312);
            this.GroupBox2.TabIndex = 2;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "&2 Forsikring";
            // 
            // DateTimePickerBekraeftet
            // 
			this.DateTimePickerBekraeftet.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerBekraeftet.CalendarMonthBackground = System.Drawing.Color.FromArgb(231, 243, 255);
			this.DateTimePickerBekraeftet.CalendarTitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
			this.DateTimePickerBekraeftet.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerBekraeftet.Location = new System.Drawing.Point(148, 207);
			this.DateTimePickerBekraeftet.Name = "DateTimePickerBekraeftet";
			guiWatcherTraumaSchema.SetNotifyOnChange(DateTimePickerBekraeftet, true);
			this.DateTimePickerBekraeftet.Size = new System.Drawing.Size(140, 20);
			this.DateTimePickerBekraeftet.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.DateTimePickerBekraeftet.TabIndex = 64;
			this.DateTimePickerBekraeftet.Visible = false;
			// 
			// DateTimePickerAnmeldt
			// 
			this.DateTimePickerAnmeldt.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerAnmeldt.CalendarMonthBackground = System.Drawing.Color.FromArgb(231, 243, 255);
			this.DateTimePickerAnmeldt.CalendarTitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
			this.DateTimePickerAnmeldt.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerAnmeldt.Location = new System.Drawing.Point(148, 176);
			this.DateTimePickerAnmeldt.Name = "DateTimePickerAnmeldt";
			guiWatcherTraumaSchema.SetNotifyOnChange(DateTimePickerAnmeldt, true);
			this.DateTimePickerAnmeldt.Size = new System.Drawing.Size(140, 20);
			this.DateTimePickerAnmeldt.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.DateTimePickerAnmeldt.TabIndex = 62;
			this.DateTimePickerAnmeldt.Visible = false;
			// 
			// CheckBoxBekraeftet
			// 
			this.CheckBoxBekraeftet.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxBekraeftet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxBekraeftet.Font = new System.Drawing.Font("Verdana", 8f);
			this.CheckBoxBekraeftet.Location = new System.Drawing.Point(129, 203);
			this.CheckBoxBekraeftet.Name = "CheckBoxBekraeftet";
			guiWatcherTraumaSchema.SetNotifyOnChange(CheckBoxBekraeftet, true);
			this.CheckBoxBekraeftet.Size = new System.Drawing.Size(16, 24);
			this.CheckBoxBekraeftet.TabIndex = 63;
			this.CheckBoxBekraeftet.CheckStateChanged += new System.EventHandler(this.CheckBoxBekraeftet_CheckStateChanged);
			// 
			// CheckBoxAnmeldt
			// 
			this.CheckBoxAnmeldt.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxAnmeldt.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxAnmeldt.Font = new System.Drawing.Font("Verdana", 8f);
			this.CheckBoxAnmeldt.Location = new System.Drawing.Point(129, 172);
			this.CheckBoxAnmeldt.Name = "CheckBoxAnmeldt";
			guiWatcherTraumaSchema.SetNotifyOnChange(CheckBoxAnmeldt, true);
			this.CheckBoxAnmeldt.Size = new System.Drawing.Size(16, 24);
			this.CheckBoxAnmeldt.TabIndex = 61;
			this.CheckBoxAnmeldt.CheckStateChanged += new System.EventHandler(this.CheckBoxAnmeldt_CheckStateChanged);
			// 
			// TextBoxErstatning
			// 
			this.TextBoxErstatning.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxErstatning.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxErstatning.Location = new System.Drawing.Point(128, 240);
			this.TextBoxErstatning.Name = "TextBoxErstatning";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxErstatning, true);
			this.TextBoxErstatning.Size = new System.Drawing.Size(352, 20);
			this.TextBoxErstatning.TabIndex = 65;
			this.TextBoxErstatning.Text = "";
			// 
			// Label12
			// 
			this.Label12.BackColor = System.Drawing.Color.Transparent;
			this.Label12.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label12.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label12.Location = new System.Drawing.Point(8, 240);
			this.Label12.Name = "Label12";
			this.Label12.Size = new System.Drawing.Size(112, 24);
			this.Label12.TabIndex = 37;
			this.Label12.Text = "Erstatning";
			// 
			// CheckBoxKopiTilHjemmet
			// 
			this.CheckBoxKopiTilHjemmet.BackColor = System.Drawing.Color.Transparent;
			this.CheckBoxKopiTilHjemmet.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.CheckBoxKopiTilHjemmet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.CheckBoxKopiTilHjemmet.Font = new System.Drawing.Font("Verdana", 8f);
			this.CheckBoxKopiTilHjemmet.Location = new System.Drawing.Point(8, 264);
			this.CheckBoxKopiTilHjemmet.Name = "CheckBoxKopiTilHjemmet";
			guiWatcherTraumaSchema.SetNotifyOnChange(CheckBoxKopiTilHjemmet, true);
			this.CheckBoxKopiTilHjemmet.Size = new System.Drawing.Size(131, 24);
			this.CheckBoxKopiTilHjemmet.TabIndex = 66;
			this.CheckBoxKopiTilHjemmet.Text = "Kopi til hjemmet";
			// 
			// Label11
			// 
			this.Label11.BackColor = System.Drawing.Color.Transparent;
			this.Label11.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label11.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label11.Location = new System.Drawing.Point(8, 208);
			this.Label11.Name = "Label11";
			this.Label11.Size = new System.Drawing.Size(112, 24);
			this.Label11.TabIndex = 33;
			this.Label11.Text = "Bekræftet dato";
			// 
			// Label10
			// 
			this.Label10.BackColor = System.Drawing.Color.Transparent;
			this.Label10.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label10.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label10.Location = new System.Drawing.Point(8, 176);
			this.Label10.Name = "Label10";
			this.Label10.Size = new System.Drawing.Size(112, 24);
			this.Label10.TabIndex = 31;
			this.Label10.Text = "Anmeldt dato";
			// 
			// TextBoxSkadeNr
			// 
			this.TextBoxSkadeNr.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxSkadeNr.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxSkadeNr.Location = new System.Drawing.Point(128, 112);
			this.TextBoxSkadeNr.Name = "TextBoxSkadeNr";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxSkadeNr, true);
			this.TextBoxSkadeNr.Size = new System.Drawing.Size(152, 20);
			this.TextBoxSkadeNr.TabIndex = 59;
			this.TextBoxSkadeNr.Text = "";
			// 
			// Label9
			// 
			this.Label9.BackColor = System.Drawing.Color.Transparent;
			this.Label9.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label9.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label9.Location = new System.Drawing.Point(8, 112);
			this.Label9.Name = "Label9";
			this.Label9.Size = new System.Drawing.Size(112, 24);
			this.Label9.TabIndex = 29;
			this.Label9.Text = "Skade nr";
			// 
			// TextBoxPoliceNr
			// 
			this.TextBoxPoliceNr.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxPoliceNr.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxPoliceNr.Location = new System.Drawing.Point(128, 144);
			this.TextBoxPoliceNr.Name = "TextBoxPoliceNr";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxPoliceNr, true);
			this.TextBoxPoliceNr.Size = new System.Drawing.Size(152, 20);
			this.TextBoxPoliceNr.TabIndex = 60;
			this.TextBoxPoliceNr.Text = "";
			// 
			// Label8
			// 
			this.Label8.BackColor = System.Drawing.Color.Transparent;
			this.Label8.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label8.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label8.Location = new System.Drawing.Point(8, 144);
			this.Label8.Name = "Label8";
			this.Label8.Size = new System.Drawing.Size(112, 24);
			this.Label8.TabIndex = 27;
			this.Label8.Text = "Police nr";
			// 
			// TextBoxForsikringTlf
			// 
			this.TextBoxForsikringTlf.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxForsikringTlf.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxForsikringTlf.Location = new System.Drawing.Point(128, 88);
			this.TextBoxForsikringTlf.Name = "TextBoxForsikringTlf";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxForsikringTlf, true);
			this.TextBoxForsikringTlf.Size = new System.Drawing.Size(152, 20);
			this.TextBoxForsikringTlf.TabIndex = 58;
			this.TextBoxForsikringTlf.Text = "";
			// 
			// Label7
			// 
			this.Label7.BackColor = System.Drawing.Color.Transparent;
			this.Label7.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label7.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label7.Location = new System.Drawing.Point(8, 88);
			this.Label7.Name = "Label7";
			this.Label7.Size = new System.Drawing.Size(112, 24);
			this.Label7.TabIndex = 25;
			this.Label7.Text = "Tlf";
			// 
			// TextBoxForsikringAdresse
			// 
			this.TextBoxForsikringAdresse.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxForsikringAdresse.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxForsikringAdresse.Location = new System.Drawing.Point(128, 56);
			this.TextBoxForsikringAdresse.Name = "TextBoxForsikringAdresse";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxForsikringAdresse, true);
			this.TextBoxForsikringAdresse.Size = new System.Drawing.Size(352, 20);
			this.TextBoxForsikringAdresse.TabIndex = 57;
			this.TextBoxForsikringAdresse.Text = "";
			// 
			// Label6
			// 
			this.Label6.BackColor = System.Drawing.Color.Transparent;
			this.Label6.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label6.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label6.Location = new System.Drawing.Point(8, 56);
			this.Label6.Name = "Label6";
			this.Label6.Size = new System.Drawing.Size(112, 24);
			this.Label6.TabIndex = 23;
			this.Label6.Text = "Adresse";
			// 
			// TextBoxForsikingNavn
			// 
			this.TextBoxForsikingNavn.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxForsikingNavn.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxForsikingNavn.Location = new System.Drawing.Point(128, 24);
			this.TextBoxForsikingNavn.Name = "TextBoxForsikingNavn";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxForsikingNavn, true);
			this.TextBoxForsikingNavn.Size = new System.Drawing.Size(352, 20);
			this.TextBoxForsikingNavn.TabIndex = 56;
			this.TextBoxForsikingNavn.Text = "";
			// 
			// Label5
			// 
			this.Label5.BackColor = System.Drawing.Color.Transparent;
			this.Label5.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label5.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label5.Location = new System.Drawing.Point(8, 24);
			this.Label5.Name = "Label5";
			this.Label5.Size = new System.Drawing.Size(112, 24);
			this.Label5.TabIndex = 21;
			this.Label5.Text = "Forsikringsselskab";
			// 
			// TabControl1
			// 
			this.TabControl1.AllowCloseTabs = false;
			this.TabControl1.AllowTabReordering = false;
			this.TabControl1.Controls.Add(this.TabPage1);
			this.TabControl1.Controls.Add(this.TabPage2);
			this.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.TabControl1.Location = new System.Drawing.Point(0, 8);
			this.TabControl1.Name = "TabControl1";
			this.TabControl1.SelectedIndex = 0;
			this.TabControl1.Size = new System.Drawing.Size(990, 720);
			this.TabControl1.TabIndex = 25;

			// 
			// TabPage1
			// 
			this.TabPage1.AutoScroll = true;
			this.TabPage1.AutoScrollMinSize = new System.Drawing.Size(982, 691);
			this.TabPage1.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.TabPage1.Controls.Add(this.GroupBoxPanelRight);
			this.TabPage1.Controls.Add(this.GroupBoxPanelLeft);
			this.TabPage1.Location = new System.Drawing.Point(4, 25);
			this.TabPage1.Name = "TabPage1";
			this.TabPage1.Size = new System.Drawing.Size(982, 691);
			this.TabPage1.TabIndex = 0;
			this.TabPage1.Text = "Traume";
			// 
			// GroupBoxPanelLeft
			// 
			this.GroupBoxPanelLeft.BackColor = System.Drawing.Color.Transparent;
			this.GroupBoxPanelLeft.Controls.Add(this.GroupBox3);
			this.GroupBoxPanelLeft.Controls.Add(this.GroupBox1);
			this.GroupBoxPanelLeft.Dock = System.Windows.Forms.DockStyle.Left;
			this.GroupBoxPanelLeft.Font = new System.Drawing.Font("Verdana", 8f);
			this.GroupBoxPanelLeft.Location = new System.Drawing.Point(0, 0);
			this.GroupBoxPanelLeft.Name = "GroupBoxPanelLeft";
			this.GroupBoxPanelLeft.Size = new System.Drawing.Size(491, 691);
			this.GroupBoxPanelLeft.TabIndex = 1;
			// 
			// GroupBox3
			// 
			this.GroupBox3.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.GroupBox3.Controls.Add(this.ComboBoxToothSelector);
			this.GroupBox3.Controls.Add(this.ButtonSelectTeeth);
			this.GroupBox3.Controls.Add(this.TextBoxPladsforhold);
			this.GroupBox3.Controls.Add(this.Label19);
			this.GroupBox3.Controls.Add(this.TextBoxOverbid);
			this.GroupBox3.Controls.Add(this.Label18);
			this.GroupBox3.Controls.Add(this.TextBoxOkklusionFront);
			this.GroupBox3.Controls.Add(this.Label17);
			this.GroupBox3.Controls.Add(this.TextBoxOkklusionVenstre);
			this.GroupBox3.Controls.Add(this.Label16);
			this.GroupBox3.Controls.Add(this.TextBoxOkklusionHoejre);
			this.GroupBox3.Controls.Add(this.Label15);
			this.GroupBox3.Controls.Add(this.TextBoxKaebeFractur);
			this.GroupBox3.Controls.Add(this.Label14);
			this.GroupBox3.Controls.Add(this.GridUndersoegelse);
			this.GroupBox3.Controls.Add(this.TextBoxBloeddelsskade);
			this.GroupBox3.Controls.Add(this.Label13);
			this.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GroupBox3.Font = new System.Drawing.Font("Verdana", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.GroupBox3.Location = new System.Drawing.Point(1, 204);
			this.GroupBox3.Name = "GroupBox3";
			this.GroupBox3.Size = new System.Drawing.Size(489, 487);
			this.GroupBox3.TabIndex = 3;
			this.GroupBox3.TabStop = false;
			this.GroupBox3.Text = "&3 Objektiv undersgelse";
			// 
			// ComboBoxToothSelector
			// 
			this.ComboBoxToothSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.ComboBoxToothSelector.Font = new System.Drawing.Font("Verdana", 8f);
			this.ComboBoxToothSelector.Location = new System.Drawing.Point(320, 192);
			this.ComboBoxToothSelector.Name = "ComboBoxToothSelector";
			this.ComboBoxToothSelector.Size = new System.Drawing.Size(72, 21);
			this.ComboBoxToothSelector.TabIndex = 74;
			// 
			// ButtonSelectTeeth
			// 
			this.ButtonSelectTeeth.BackColor = System.Drawing.Color.FromArgb(((int)231), ((int)243), ((int)255));
			this.ButtonSelectTeeth.DialogResult = System.Windows.Forms.DialogResult.None;
			this.ButtonSelectTeeth.Location = new System.Drawing.Point(400, 192);
			this.ButtonSelectTeeth.Name = "ButtonSelectTeeth";
			this.ButtonSelectTeeth.Size = new System.Drawing.Size(72, 20);
			this.ButtonSelectTeeth.TabIndex = 75;
			this.ButtonSelectTeeth.Text = "Tilføj &tand";
			this.ButtonSelectTeeth.Click += new System.EventHandler(this.ButtonSelectTeeth_Click);
			// 
			// TextBoxPladsforhold
			// 
			this.TextBoxPladsforhold.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxPladsforhold.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxPladsforhold.Location = new System.Drawing.Point(128, 192);
			this.TextBoxPladsforhold.Name = "TextBoxPladsforhold";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxPladsforhold, true);
			this.TextBoxPladsforhold.Size = new System.Drawing.Size(176, 20);
			this.TextBoxPladsforhold.TabIndex = 73;
			this.TextBoxPladsforhold.Text = "";
			// 
			// Label19
			// 
			this.Label19.BackColor = System.Drawing.Color.Transparent;
			this.Label19.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label19.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label19.Location = new System.Drawing.Point(8, 192);
			this.Label19.Name = "Label19";
			this.Label19.Size = new System.Drawing.Size(112, 24);
			this.Label19.TabIndex = 35;
			this.Label19.Text = "Pladsforhold";
			// 
			// TextBoxOverbid
			// 
			this.TextBoxOverbid.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxOverbid.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxOverbid.Location = new System.Drawing.Point(304, 160);
			this.TextBoxOverbid.Name = "TextBoxOverbid";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxOverbid, true);
			this.TextBoxOverbid.Size = new System.Drawing.Size(48, 20);
			this.TextBoxOverbid.TabIndex = 72;
			this.TextBoxOverbid.Text = "";
			// 
			// Label18
			// 
			this.Label18.BackColor = System.Drawing.Color.Transparent;
			this.Label18.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label18.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label18.Location = new System.Drawing.Point(184, 160);
			this.Label18.Name = "Label18";
			this.Label18.Size = new System.Drawing.Size(112, 24);
			this.Label18.TabIndex = 33;
			this.Label18.Text = "mm horis. overb.";
			// 
			// TextBoxOkklusionFront
			// 
			this.TextBoxOkklusionFront.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxOkklusionFront.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxOkklusionFront.Location = new System.Drawing.Point(128, 160);
			this.TextBoxOkklusionFront.Name = "TextBoxOkklusionFront";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxOkklusionFront, true);
			this.TextBoxOkklusionFront.Size = new System.Drawing.Size(48, 20);
			this.TextBoxOkklusionFront.TabIndex = 71;
			this.TextBoxOkklusionFront.Text = "";
			// 
			// Label17
			// 
			this.Label17.BackColor = System.Drawing.Color.Transparent;
			this.Label17.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label17.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label17.Location = new System.Drawing.Point(8, 160);
			this.Label17.Name = "Label17";
			this.Label17.Size = new System.Drawing.Size(112, 24);
			this.Label17.TabIndex = 32;
			this.Label17.Text = "Okklusion, front";
			// 
			// TextBoxOkklusionVenstre
			// 
			this.TextBoxOkklusionVenstre.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxOkklusionVenstre.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxOkklusionVenstre.Location = new System.Drawing.Point(128, 128);
			this.TextBoxOkklusionVenstre.Name = "TextBoxOkklusionVenstre";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxOkklusionVenstre, true);
			this.TextBoxOkklusionVenstre.Size = new System.Drawing.Size(352, 20);
			this.TextBoxOkklusionVenstre.TabIndex = 70;
			this.TextBoxOkklusionVenstre.Text = "";
			// 
			// Label16
			// 
			this.Label16.BackColor = System.Drawing.Color.Transparent;
			this.Label16.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label16.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label16.Location = new System.Drawing.Point(8, 128);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(112, 24);
			this.Label16.TabIndex = 30;
			this.Label16.Text = "Okklusion, venstre";
			// 
			// TextBoxOkklusionHoejre
			// 
			this.TextBoxOkklusionHoejre.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxOkklusionHoejre.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxOkklusionHoejre.Location = new System.Drawing.Point(128, 96);
			this.TextBoxOkklusionHoejre.Name = "TextBoxOkklusionHoejre";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxOkklusionHoejre, true);
			this.TextBoxOkklusionHoejre.Size = new System.Drawing.Size(352, 20);
			this.TextBoxOkklusionHoejre.TabIndex = 69;
			this.TextBoxOkklusionHoejre.Text = "";
			// 
			// Label15
			// 
			this.Label15.BackColor = System.Drawing.Color.Transparent;
			this.Label15.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label15.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label15.Location = new System.Drawing.Point(8, 96);
			this.Label15.Name = "Label15";
			this.Label15.Size = new System.Drawing.Size(112, 24);
			this.Label15.TabIndex = 28;
			this.Label15.Text = "Okklusion, højre";
			// 
			// TextBoxKaebeFractur
			// 
			this.TextBoxKaebeFractur.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxKaebeFractur.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxKaebeFractur.Location = new System.Drawing.Point(128, 64);
			this.TextBoxKaebeFractur.Name = "TextBoxKaebeFractur";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxKaebeFractur, true);
			this.TextBoxKaebeFractur.Size = new System.Drawing.Size(352, 20);
			this.TextBoxKaebeFractur.TabIndex = 68;
			this.TextBoxKaebeFractur.Text = "";
			// 
			// Label14
			// 
			this.Label14.BackColor = System.Drawing.Color.Transparent;
			this.Label14.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label14.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label14.Location = new System.Drawing.Point(8, 64);
			this.Label14.Name = "Label14";
			this.Label14.Size = new System.Drawing.Size(112, 24);
			this.Label14.TabIndex = 26;
			this.Label14.Text = "Kæbefractur";
			// 
			// GridUndersoegelse
			// 
			this.GridUndersoegelse.Location = new System.Drawing.Point(16, 224);
			this.GridUndersoegelse.Name = "GridUndersoegelse";
			guiWatcherTraumaSchema.SetNotifyOnChange(GridUndersoegelse, true);
			this.GridUndersoegelse.Size = new System.Drawing.Size(464, 240);
			this.GridUndersoegelse.TabIndex = 76;
			this.GridUndersoegelse.ValueAlignment = HorizontalAlignment.Left;
			// 
			// TextBoxBloeddelsskade
			// 
			this.TextBoxBloeddelsskade.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxBloeddelsskade.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxBloeddelsskade.Location = new System.Drawing.Point(128, 32);
			this.TextBoxBloeddelsskade.Name = "TextBoxBloeddelsskade";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxBloeddelsskade, true);
			this.TextBoxBloeddelsskade.Size = new System.Drawing.Size(352, 20);
			this.TextBoxBloeddelsskade.TabIndex = 67;
			this.TextBoxBloeddelsskade.Text = "";
			// 
			// Label13
			// 
			this.Label13.BackColor = System.Drawing.Color.Transparent;
			this.Label13.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label13.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label13.Location = new System.Drawing.Point(8, 32);
			this.Label13.Name = "Label13";
			this.Label13.Size = new System.Drawing.Size(112, 24);
			this.Label13.TabIndex = 23;
			this.Label13.Text = "Bløddelsskade";
			// 
			// GroupBox1
			// 
			this.GroupBox1.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.GroupBox1.Controls.Add(this.RadioButtonSkadenSketMere);
			this.GroupBox1.Controls.Add(this.RadioButtonSkadenSketMindre);
			this.GroupBox1.Controls.Add(this.DateTimePickerTime);
			this.GroupBox1.Controls.Add(this.DateTimePickerDate);
			this.GroupBox1.Controls.Add(this.Label4);
			this.GroupBox1.Controls.Add(this.TextBoxHvordan);
			this.GroupBox1.Controls.Add(this.Label3);
			this.GroupBox1.Controls.Add(this.TextBoxSted);
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Location = new System.Drawing.Point(1, 0);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new System.Drawing.Size(489, 224);
			this.GroupBox1.TabIndex = 1;
			this.GroupBox1.TabStop = false;
			this.GroupBox1.Text = "&1 Detaljer";
			// 
			// RadioButtonSkadenSketMere
			// 
			this.RadioButtonSkadenSketMere.BackColor = System.Drawing.Color.Transparent;
			this.RadioButtonSkadenSketMere.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.RadioButtonSkadenSketMere.Font = new System.Drawing.Font("Verdana", 8f);
			this.RadioButtonSkadenSketMere.Location = new System.Drawing.Point(120, 176);
			this.RadioButtonSkadenSketMere.Name = "RadioButtonSkadenSketMere";
			guiWatcherTraumaSchema.SetNotifyOnChange(RadioButtonSkadenSketMere, true);
			this.RadioButtonSkadenSketMere.Size = new System.Drawing.Size(280, 24);
			this.RadioButtonSkadenSketMere.TabIndex = 55;
			this.RadioButtonSkadenSketMere.Text = "mere end 1 time før beh. er påbegyndt";
			// 
			// RadioButtonSkadenSketMindre
			// 
			this.RadioButtonSkadenSketMindre.BackColor = System.Drawing.Color.Transparent;
			this.RadioButtonSkadenSketMindre.Checked = true;
			this.RadioButtonSkadenSketMindre.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.RadioButtonSkadenSketMindre.Font = new System.Drawing.Font("Verdana", 8f);
			this.RadioButtonSkadenSketMindre.Location = new System.Drawing.Point(120, 152);
			this.RadioButtonSkadenSketMindre.Name = "RadioButtonSkadenSketMindre";
			guiWatcherTraumaSchema.SetNotifyOnChange(RadioButtonSkadenSketMindre, true);
			this.RadioButtonSkadenSketMindre.Size = new System.Drawing.Size(280, 24);
			this.RadioButtonSkadenSketMindre.TabIndex = 54;
			this.RadioButtonSkadenSketMindre.TabStop = true;
			this.RadioButtonSkadenSketMindre.Text = "mindre end 1 time før beh. er påbegyndt";
			// 
			// DateTimePickerTime
			// 
			this.DateTimePickerTime.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerTime.CalendarMonthBackground = System.Drawing.Color.FromArgb(231, 243, 255);
			this.DateTimePickerTime.CalendarTitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
			this.DateTimePickerTime.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerTime.Format = System.Windows.Forms.DateTimePickerFormat.Time;
			this.DateTimePickerTime.Location = new System.Drawing.Point(288, 24);
			this.DateTimePickerTime.Name = "DateTimePickerTime";
			guiWatcherTraumaSchema.SetNotifyOnChange(DateTimePickerTime, true);
			this.DateTimePickerTime.Size = new System.Drawing.Size(80, 20);
			this.DateTimePickerTime.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.DateTimePickerTime.TabIndex = 51;
			// 
			// DateTimePickerDate
			// 
			this.DateTimePickerDate.CalendarForeColor = System.Drawing.Color.Black;
			this.DateTimePickerDate.CalendarMonthBackground = System.Drawing.Color.FromArgb(231, 243, 255);
			this.DateTimePickerDate.CalendarTitleBackColor = System.Drawing.Color.FromArgb(55, 188, 254);
			this.DateTimePickerDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.DateTimePickerDate.Location = new System.Drawing.Point(128, 24);
			this.DateTimePickerDate.Name = "DateTimePickerDate";
			guiWatcherTraumaSchema.SetNotifyOnChange(DateTimePickerDate, true);
			this.DateTimePickerDate.Size = new System.Drawing.Size(152, 20);
			this.DateTimePickerDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.DateTimePickerDate.TabIndex = 50;
			// 
			// Label4
			// 
			this.Label4.BackColor = System.Drawing.Color.Transparent;
			this.Label4.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label4.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label4.Location = new System.Drawing.Point(8, 152);
			this.Label4.Name = "Label4";
			this.Label4.Size = new System.Drawing.Size(104, 24);
			this.Label4.TabIndex = 23;
			this.Label4.Text = "Skaden sket";
			// 
			// TextBoxHvordan
			// 
			this.TextBoxHvordan.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxHvordan.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxHvordan.Location = new System.Drawing.Point(128, 88);
			this.TextBoxHvordan.Multiline = true;
			this.TextBoxHvordan.Name = "TextBoxHvordan";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxHvordan, true);
			this.TextBoxHvordan.Size = new System.Drawing.Size(352, 56);
			this.TextBoxHvordan.TabIndex = 53;
			this.TextBoxHvordan.Text = "";
			// 
			// Label3
			// 
			this.Label3.BackColor = System.Drawing.Color.Transparent;
			this.Label3.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label3.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label3.Location = new System.Drawing.Point(8, 88);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(104, 24);
			this.Label3.TabIndex = 21;
			this.Label3.Text = "Hvordan";
			// 
			// TextBoxSted
			// 
			this.TextBoxSted.Font = new System.Drawing.Font("Verdana", 8f);
			this.TextBoxSted.ForeColor = System.Drawing.Color.FromArgb(((int)0), ((int)0), ((int)0));
			this.TextBoxSted.Location = new System.Drawing.Point(128, 56);
			this.TextBoxSted.Name = "TextBoxSted";
			guiWatcherTraumaSchema.SetNotifyOnChange(TextBoxSted, true);
			this.TextBoxSted.Size = new System.Drawing.Size(352, 20);
			this.TextBoxSted.TabIndex = 52;
			this.TextBoxSted.Text = "";
			// 
			// Label2
			// 
			this.Label2.BackColor = System.Drawing.Color.Transparent;
			this.Label2.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label2.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label2.Location = new System.Drawing.Point(8, 56);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(104, 24);
			this.Label2.TabIndex = 19;
			this.Label2.Text = "Sted";
			// 
			// Label1
			// 
			this.Label1.BackColor = System.Drawing.Color.Transparent;
			this.Label1.Font = new System.Drawing.Font("Verdana", 8f);
			this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)85), ((int)85), ((int)85));
			this.Label1.Location = new System.Drawing.Point(8, 24);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(104, 24);
			this.Label1.TabIndex = 17;
			this.Label1.Text = "Dato og tid";
			// 
			// TabPage2
			// 
			this.TabPage2.AutoScroll = true;
			this.TabPage2.AutoScrollMinSize = new System.Drawing.Size(982, 691);
			this.TabPage2.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.TabPage2.Controls.Add(this.PanelConsultations);
			this.TabPage2.Controls.Add(this.Panel1);

			this.TabPage2.Location = new System.Drawing.Point(4, 25);
			this.TabPage2.Name = "TabPage2";
			this.TabPage2.Size = new System.Drawing.Size(982, 691);
			this.TabPage2.TabIndex = 1;
			this.TabPage2.Text = "Kontrol";
			// 
			// PanelConsultations
			// 
			this.PanelConsultations.AutoScroll = true;
			this.PanelConsultations.Dock = System.Windows.Forms.DockStyle.Fill;
			this.PanelConsultations.Location = new System.Drawing.Point(0, 40);
			this.PanelConsultations.Name = "PanelConsultations";
			this.PanelConsultations.Size = new System.Drawing.Size(982, 651);
			this.PanelConsultations.TabIndex = 1;
			// 
			// Panel1
			// 
			this.Panel1.Controls.Add(this.Button1);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(982, 40);
			this.Panel1.TabIndex = 0;
			// 
			// Button1
			// 
			this.Button1.BackColor = System.Drawing.Color.FromArgb(((int)231), ((int)243), ((int)255));
			this.Button1.DialogResult = System.Windows.Forms.DialogResult.None;
			this.Button1.Location = new System.Drawing.Point(8, 8);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(88, 20);
			this.Button1.TabIndex = 0;
			this.Button1.Text = "Opret kontrol";
			this.Button1.Click += new System.EventHandler(this.Button1_Click);
			// 
			// ctrlTraumaSchemaOld
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((int)242), ((int)248), ((int)253));
			this.Controls.Add(this.TabControl1);
			this.Controls.Add(this.LabelTitle);
			this.Name = "ctrlTraumaSchemaOld";
			this.Size = new System.Drawing.Size(990, 728);
			this.GroupBoxPanelRight.ResumeLayout(false);
			this.GroupBox4.ResumeLayout(false);
			this.GroupBox2.ResumeLayout(false);
			this.TabControl1.ResumeLayout(false);
			this.TabPage1.ResumeLayout(false);
			this.GroupBoxPanelLeft.ResumeLayout(false);
			this.GroupBox3.ResumeLayout(false);
			this.GroupBox1.ResumeLayout(false);
			this.TabPage2.ResumeLayout(false);
			this.Panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		private void ButtonSelectTeeth_Click(object sender, System.EventArgs e)
		{
            // Passes the combo text, which is one of the ToothNames items or empty, then returns
            // focus to the combo.
            AddTooth(ComboBoxToothSelector.Text);
            ComboBoxToothSelector.Select();
        }

		private void CheckBoxAnmeldt_CheckStateChanged(object sender, System.EventArgs e)
		{
			// Only Checked shows the picker; Unchecked and Indeterminate both hide it.
			if ((CheckBoxAnmeldt.CheckState == System.Windows.Forms.CheckState.Checked)) {
				DateTimePickerAnmeldt.Visible = true;
			} else {
				DateTimePickerAnmeldt.Visible = false;
			}
		}

		private void CheckBoxBekraeftet_CheckStateChanged(object sender, System.EventArgs e)
		{
			if ((CheckBoxBekraeftet.CheckState == System.Windows.Forms.CheckState.Checked)) {
				DateTimePickerBekraeftet.Visible = true;
			} else {
				DateTimePickerBekraeftet.Visible = false;
			}
		}

		private void InitControl()
		{
			init();
		}





        /// <summary>
        /// Sets up both grids with 13 rows and their column headers, locks columns 0 to 12, and
        /// fills the tooth selector.
        /// </summary>
        private void init()
		{

			string[] columnNames = new string[] {"", "Aplasi (0)", "Exarticulation", 
					"Roddannelse (1-5)", " mm intrusion", " mm extrusion", " mm facial dislokation", " mm oral dislokation", 
					"Kronefractur (1-5)", "Krone-rodfractur (1-2)", "Rodfractur (1-3)", "Løsning (1*-3*)", "Vitalitet", "Farve "
					, "Ømhed ved tryk", "Ømhed ved percussion"};
			GridUndersoegelse.InitGrid(13, columnNames);
			GridUndersoegelse.Style = PrireRel.Controls.Grid.Styles.Enhanced;
			string[] columnNames2 = new string[] {"", "Extraktion", "Reimplantation", 
					"Transplantation", "Reponering", "Fixation", "Aflastning", "Pulpabehandling:", "Beskyttelseskappe", 
					"NUVAFIL/composite", "Beslibning", "Medikam. behandling"};
			GridTreatment.InitGrid(13, columnNames2);
			GridTreatment.Style = PrireRel.Controls.Grid.Styles.Enhanced;
			// Leaves the grid cells locked until AddTooth unlocks a row for a tooth.
			for (int i = 0; i <= 12; i++) {
				GridUndersoegelse.LockColumn(i);
				GridTreatment.LockColumn(i);
			}
			ComboBoxToothSelector.Items.AddRange(PrireRel.Journal.JournalHelper.ToothNames());

		}

		/// <summary>
		/// Raised by guiWatcher1_ContentChanged when any consultation's watcher reports a change.
		/// </summary>
		public event System.EventHandler ControlChanged;

		public bool MainFormChanged {
			get { return _MainFormChanged; }
			set { _MainFormChanged = value; }
		}

		/// <summary>
		/// Scans for the first row whose column 0 is empty, then checks all 13 rows for the same
		/// tooth. If the tooth is new, it writes the tooth into that row of both grids and unlocks
		/// the row's cells. For example, with teeth in rows 0 and 1, a new tooth goes into row 2.
		/// If the tooth is already in row 0, nothing changes. If all 13 rows are filled, nothing
		/// happens.
		/// </summary>
		public void AddTooth(string tooth)
		{
			bool exists = false;

			for (int j = 0; j <= 12; j++) {
				if (GridUndersoegelse.GetCell(j, 0).Value == "") {

					for (int i = 0; i <= 12; i++) {
						// An empty tooth text counts as existing, so an empty selection adds
						// nothing.
						if (GridUndersoegelse.GetCell(i, 0).Value == tooth || tooth == "") {
							exists = true;
						}
					}

					if (!exists) {
						GridUndersoegelse.GetCell(j, 0).Value = tooth;
						// Unlocks columns 1 up to the id count, for example 1 to 15 here and 1 to
						// 11 in GridTreatment.
						for (int i = 1; i <= gridUndersoegelseKlassIds.Length; i++) {
							GridUndersoegelse.UnLockCell(j, i);
						}
						GridTreatment.GetCell(j, 0).Value = tooth;
						for (int i = 1; i <= gridTreatmentKlassIds.Length; i++) {
							GridTreatment.UnLockCell(j, i);
						}
						GridUndersoegelse.Refresh();
						GridTreatment.Refresh();
					}

					// Ends the outer loop after the first empty row, whether or not a tooth was
					// added.
					j = 128;
				}
			}
		}

		/// <summary>
		/// Resets both grids and relocks columns 0 to 12. Rows are then locked again until AddTooth
		/// unlocks them.
		/// </summary>
		public void initGrids()
		{
			GridUndersoegelse.ClearValues();
			GridTreatment.ClearValues();
            for (var i = 0; i <= 12; i++)
            {
                GridUndersoegelse.LockColumn(i);
                GridTreatment.LockColumn(i);
            }
		}

		public void clearControls()
		{

			// Removes only the consultation controls; Height and NewControlsSinceLast keep their
			// values.
			PanelConsultations.Controls.Clear();
		}

		private void Button1_Click(object sender, System.EventArgs e)

		{
			// Checks row 0 only, because AddTooth fills rows from the top.
			if (GridUndersoegelse.GetCell(0, 0).Value != "")
			{

				if ((NewControlsSinceLast.Count == 0)) {
					var ctrl = addNewControl();
					NewControlsSinceLast.Add(ctrl);
					// The button stays disabled, so only one consultation can be created this way.
					Button1.Enabled = false;
				}
			} else
			{

				MessageBox.Show("Du skal tilføje mindst én tand i traume skemaet for at kunne oprette en traume kontrol.");

			}
		}

		/// <summary>
		/// Builds a consultation stamped with the current time and user. Its anatomy ids come from
		/// each non-empty tooth row, converted by CalcAnatomiIdFromToothName.
		/// </summary>
		private ctrlTraumaConsultationOld addNewControl()
		{
			var newControl = new ctrlTraumaConsultationOld();

			// The ContentChanged handler is attached only at the end, so the setup steps below run
			// while it is not attached.
			newControl.guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;
			newControl.Dock = System.Windows.Forms.DockStyle.Top;
			newControl.LabelDate.Text = System.DateTime.Now.ToString();
			newControl.LabelDecidedBy.Text = "";
			newControl.LabelDocumentedBy.Text = PrireRel.Framework.Statics.TMCUser.Name;

			System.Collections.ArrayList anatomiIds = new System.Collections.ArrayList();

			for (int i = 0; i <= 12; i++) {
				if ((GridUndersoegelse.GetCell(i, 0).Value != "")) {
                    anatomiIds.Add(JournalHelper.CalcAnatomiIdFromToothName(GridUndersoegelse.GetCell(i, 0).Value));
				}
			}

			newControl.setAnatomiIds(anatomiIds);

			PanelConsultations.Controls.Add(newControl);

			// Each consultation adds 200 pixels; for example, 728 becomes 928 after the first one.
			this.Height += 200;

			int t = 0;
			// Renumbers the tab order to match the panel's Controls order, for example 0, 1, 2 for
			// three consultations. Each pass raises t by one.
			foreach (System.Windows.Forms.Control c in PanelConsultations.Controls) {
				c.TabIndex = t;
				t++;
			}

			newControl.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;

			return newControl;
		}

		/// <summary>
		/// Rebuilds a consultation from stored data. LabelDecidedBy is set only when Decided is
		/// present, and the anatomy ids are copied from the data object rather than from the grid.
		/// </summary>
		public ctrlTraumaConsultationOld addControl(TraumaSchemaControlDataObject tscd)
		{

			ctrlTraumaConsultationOld newControl = new ctrlTraumaConsultationOld();

			newControl.guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;
			newControl.Dock = System.Windows.Forms.DockStyle.Top;
			newControl.LabelDate.Text = tscd.Status.Documented.Date.ToString();
			if (!(tscd.Status.Decided == null)) {
				newControl.LabelDecidedBy.Text = tscd.Status.Decided.Name;
			}

			newControl.LabelDocumentedBy.Text = tscd.Status.Documented.Name;

			System.Collections.ArrayList anatomiIds = new System.Collections.ArrayList();

			foreach (int i in tscd.anatomiIds) {
				anatomiIds.Add(i);
			}

			newControl.setAnatomiIds(anatomiIds);

			PanelConsultations.Controls.Add(newControl);

			this.Height += 200;

			// Renumbers the tab order in Controls order, as addNewControl does.
			int t = 0;
			foreach (System.Windows.Forms.Control c in PanelConsultations.Controls) {
				c.TabIndex = t;
				t++;
			}

			newControl.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;

			return newControl;

		}

		/// <summary>
		/// Forwards the change with this control as sender and null event args, and only when
		/// ControlChanged has subscribers.
		/// </summary>
		private void guiWatcher1_ContentChanged(object sender, System.EventArgs e)
		{

			if ((this.ControlChanged != null)) {
				this.ControlChanged(this, null);
			}

		}

	}
}
