/*
 * Settings page for calendar options: the constructor builds the controls and fills them from the
 * calendar configuration object held in cc, and populateMemory copies the edited values back into
 * that same object. Every text box, check box and the combo box is registered with guiWatcher1 for
 * change notification, and the watcher is exposed through the GUIWatcher property. The title and
 * position properties return fixed values for IConfigControl.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Config.UI;
using System.Diagnostics;
using TextBox = PrireRel.ObdeRa.Controls.TextBox;
using Label = PrireRel.ObdeRa.Controls.Label;
using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;
using ComboBox = PrireRel.ObdeRa.Controls.ComboBox;



namespace PrireRel.ObdeRa.Activity.UI.Calendar
{
	public class ctrlCalendarConfig : UserControl, IConfigControl
	{
        /// <summary>
        /// InitializeComponent must run first, because the controls are null until it creates them.
        /// cc can be used here although it is declared below, because field initializers run before
        /// the constructor body.
        /// </summary>
        public ctrlCalendarConfig()
        {
            InitializeComponent();
            this.textBoxCalendarFontSize.Text = cc.CalendarFontSize.ToString();
            this.textBoxWorkDayStartHour.Text = cc.WorkDayStartHour.ToString();
            this.textBoxWorkDayEndHour.Text = cc.WorkDayEndHour.ToString();
            this.textBoxColumnWithBeforeColorOnly.Text = cc.ColumnWidthBeforeColorOnly.ToString();
            if (cc.ShowSaturday)
                this.checkBoxShowSaturday.Checked = true;
            else
                this.checkBoxShowSaturday.Checked = false;
            if (cc.ShowSunday)
                this.checkBoxShowSunday.Checked = true;
            else
                this.checkBoxShowSunday.Checked = false;
            if (cc.ShowDayNamesDay)
                this.checkBoxShowDayNameDay.Checked = true;
            else
                this.checkBoxShowDayNameDay.Checked = false;
            if (cc.ShowDayNamesWeek)
                this.checkBoxShowDayNameWeek.Checked = true;
            else
                this.checkBoxShowDayNameWeek.Checked = false;
            if (cc.ShowDayNamesMonth)
                this.checkBoxShowDayNameMonth.Checked = true;
            else
                this.checkBoxShowDayNameMonth.Checked = false;
            // The index follows the order in which items are added in InitializeComponent, so 0
            // selects "Dags", 1 "Uge" and 2 "Måneds".
            this.comboBoxDefaultSpanMode.SelectedIndex = cc.DefaultSpanMode;
        }

        /// <summary>
        /// The cast throws InvalidCastException if the factory returns an object of another type
        /// for this ID.
        /// </summary>
        CalendarConfig cc = (CalendarConfig)ConfigFactory.configuration(CalendarConfig.ConfigID);

		protected override void Dispose(bool disposing)
		{
			// Disposing components also disposes guiWatcher1, which was created with that
			// container.
			if (disposing && components != null)
			{
			    components.Dispose();
			}
			base.Dispose(disposing);
		}

        /// <summary>
        /// Writes into cc only; nothing in this method saves the configuration anywhere else.
        /// </summary>
        public void populateMemory()
        {
            // A field whose text is empty, non-numeric or out of range keeps its previous value.
            int value;
            if (int.TryParse(this.textBoxCalendarFontSize.Text, out value))
                cc.CalendarFontSize = value;
            if (int.TryParse(this.textBoxWorkDayStartHour.Text, out value))
                cc.WorkDayStartHour = value;
            if (int.TryParse(this.textBoxWorkDayEndHour.Text, out value))
                cc.WorkDayEndHour = value;
            if (int.TryParse(this.textBoxColumnWithBeforeColorOnly.Text, out value))
                cc.ColumnWidthBeforeColorOnly = value;
            // Unlike the text fields, the check boxes and the combo box always overwrite their
            // settings.
            if (this.checkBoxShowSaturday.Checked)
                cc.ShowSaturday = true;
            else
                cc.ShowSaturday = false;
            if (this.checkBoxShowSunday.Checked)
                cc.ShowSunday = true;
            else
                cc.ShowSunday = false;
            if (this.checkBoxShowDayNameDay.Checked)
                cc.ShowDayNamesDay = true;
            else
                cc.ShowDayNamesDay = false;
            if (this.checkBoxShowDayNameWeek.Checked)
                cc.ShowDayNamesWeek = true;
            else
                cc.ShowDayNamesWeek = false;
            if (this.checkBoxShowDayNameMonth.Checked)
                cc.ShowDayNamesMonth = true;
            else
                cc.ShowDayNamesMonth = false;
            // The stored value is a position in the item list, so reordering the items would
            // change what saved values mean; -1 is stored if nothing is selected.
            cc.DefaultSpanMode = this.comboBoxDefaultSpanMode.SelectedIndex;
        }
        TextBox textBoxCalendarFontSize;
        Label labelCalendarFontSize;
        Label label1;
        Label label2;
        TextBox textBoxWorkDayStartHour;
        TextBox textBoxWorkDayEndHour;
        CheckBox checkBoxShowSaturday;
        CheckBox checkBoxShowSunday;
        Label label3;
        TextBox textBoxColumnWithBeforeColorOnly;
        internal ColorDialog ColorDialog1;
        System.ComponentModel.IContainer components;
        CheckBox checkBoxShowDayNameDay;
        CheckBox checkBoxShowDayNameWeek;
        CheckBox checkBoxShowDayNameMonth;
        /// <summary>
        /// Each input control calls SetNotifyOnChange on this watcher with true in
        /// InitializeComponent.
        /// </summary>
        GUIWatcher guiWatcher1;
        Label label4;
        Label label5;
        ComboBox comboBoxDefaultSpanMode;

		/// <summary>
		/// Places the controls at fixed pixel positions; TextBox, Label, CheckBox and ComboBox here
		/// are the PrireRel.ObdeRa.Controls types named in the using aliases.
		/// </summary>
		private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.textBoxCalendarFontSize = new TextBox();
            this.labelCalendarFontSize = new Label();
            this.textBoxWorkDayStartHour = new TextBox();
            this.textBoxWorkDayEndHour = new TextBox();
            this.label1 = new Label();
            this.label2 = new Label();
            this.checkBoxShowSaturday = new CheckBox();
            this.checkBoxShowSunday = new CheckBox();
            this.label3 = new Label();
            this.textBoxColumnWithBeforeColorOnly = new TextBox();
            this.ColorDialog1 = new ColorDialog();
            this.checkBoxShowDayNameDay = new CheckBox();
            this.checkBoxShowDayNameWeek = new CheckBox();
            this.checkBoxShowDayNameMonth = new CheckBox();
            this.guiWatcher1 = new GUIWatcher(this.components);
            this.label4 = new Label();
            this.label5 = new Label();
            this.comboBoxDefaultSpanMode = new ComboBox();
            this.SuspendLayout();
            // 
            // textBoxCalendarFontSize
            // 
            this.textBoxCalendarFontSize.Font = new Font("Verdana", 7F);
            this.textBoxCalendarFontSize.ForeColor = Color.FromArgb(0,0,0);
            this.textBoxCalendarFontSize.Location = new Point(181, 8);
            this.textBoxCalendarFontSize.Name = "textBoxCalendarFontSize";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxCalendarFontSize, true);
            this.textBoxCalendarFontSize.Size = new Size(40, 19);
            this.textBoxCalendarFontSize.TabIndex = 2;
            
            // 
            // labelCalendarFontSize
            // 
            this.labelCalendarFontSize.BackColor = Color.Transparent;
            this.labelCalendarFontSize.Location = new Point(8, 8);
            this.labelCalendarFontSize.Name = "labelCalendarFontSize";
            this.labelCalendarFontSize.Size = new Size(88, 24);
            this.labelCalendarFontSize.Font = new Font("Verdana", 7F);
            this.labelCalendarFontSize.TabIndex = 3;
            this.labelCalendarFontSize.Text = "Font størrelse";
            // 
            // textBoxWorkDayStartHour
            // 
            this.textBoxWorkDayStartHour.Font = new Font("Verdana", 7F);
            this.textBoxWorkDayStartHour.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxWorkDayStartHour.Location = new Point(181, 48);
            this.textBoxWorkDayStartHour.Name = "textBoxWorkDayStartHour";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxWorkDayStartHour, true);
            this.textBoxWorkDayStartHour.Size = new Size(40, 19);
            this.textBoxWorkDayStartHour.TabIndex = 6;
            // 
            // textBoxWorkDayEndHour
            // 
            this.textBoxWorkDayEndHour.Font = new Font("Verdana", 7F);
            this.textBoxWorkDayEndHour.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxWorkDayEndHour.Location = new Point(181, 88);
            this.textBoxWorkDayEndHour.Name = "textBoxWorkDayEndHour";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxWorkDayEndHour, true);
            this.textBoxWorkDayEndHour.Size = new Size(40, 19);
            this.textBoxWorkDayEndHour.TabIndex = 7;
            // 
            // label1
            // 
            this.label1.BackColor = Color.Transparent;
            this.label1.Font = new Font("Verdana", 7F);
            this.label1.Location = new Point(8, 48);
            this.label1.Name = "label1";
            this.label1.Size = new Size(136, 24);
            this.label1.TabIndex = 4;
            this.label1.Text = "Arbejdsdag start time";
            // 
            // label2
            // 
            this.label2.BackColor = Color.Transparent;
            this.label2.Font = new Font("Verdana", 7F);
            this.label2.Location = new Point(8, 88);
            this.label2.Name = "label2";
            this.label2.Size = new Size(136, 24);
            this.label2.TabIndex = 5;
            this.label2.Text = "Arbejdsdag slut time";
            // 
            // checkBoxShowSaturday
            // 
            this.checkBoxShowSaturday.BackColor = Color.Transparent;
            this.checkBoxShowSaturday.CheckAlign = ContentAlignment.MiddleRight;
            this.checkBoxShowSaturday.FlatStyle = FlatStyle.Flat;
            this.checkBoxShowSaturday.Font = new Font("Verdana", 7F);
            this.checkBoxShowSaturday.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxShowSaturday.Location = new Point(8, 120);
            this.checkBoxShowSaturday.Name = "checkBoxShowSaturday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowSaturday, true);
            this.checkBoxShowSaturday.Size = new Size(184, 24);
            this.checkBoxShowSaturday.TabIndex = 8;
            this.checkBoxShowSaturday.Text = "Vis lørdag";
            this.checkBoxShowSaturday.Value = choices.undetermined;
            this.checkBoxShowSaturday.UseVisualStyleBackColor = false;
            // 
            // checkBoxShowSunday
            // 
            this.checkBoxShowSunday.BackColor = Color.Transparent;
            this.checkBoxShowSunday.CheckAlign = ContentAlignment.MiddleRight;
            this.checkBoxShowSunday.FlatStyle = FlatStyle.Flat;
            this.checkBoxShowSunday.Font = new Font("Verdana", 7F);
            this.checkBoxShowSunday.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxShowSunday.Location = new Point(8, 156);
            this.checkBoxShowSunday.Name = "checkBoxShowSunday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowSunday, true);
            this.checkBoxShowSunday.Size = new Size(184, 24);
            this.checkBoxShowSunday.TabIndex = 9;
            this.checkBoxShowSunday.Text = "Vis Søndag";
            this.checkBoxShowSunday.Value = choices.undetermined;
            this.checkBoxShowSunday.UseVisualStyleBackColor = false;
            // 
            // label3
            // 
            this.label3.BackColor = Color.Transparent;
            this.label3.Font = new Font("Verdana", 7F);
            this.label3.Location = new Point(8, 192);
            this.label3.Name = "label3";
            this.label3.Size = new Size(168, 24);
            this.label3.TabIndex = 10;
            this.label3.Text = "Vis kun farve når kolonne bredde er mindre end";
            // 
            // textBoxColumnWithBeforeColorOnly
            // 
            this.textBoxColumnWithBeforeColorOnly.Font = new Font("Verdana", 7F);
            this.textBoxColumnWithBeforeColorOnly.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxColumnWithBeforeColorOnly.Location = new Point(181, 192);
            this.textBoxColumnWithBeforeColorOnly.Name = "textBoxColumnWithBeforeColorOnly";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxColumnWithBeforeColorOnly, true);
            this.textBoxColumnWithBeforeColorOnly.Size = new Size(40, 19);
            this.textBoxColumnWithBeforeColorOnly.TabIndex = 11;
            // 
            // checkBoxShowDayNameDay
            // 
            this.checkBoxShowDayNameDay.BackColor = Color.Transparent;
            this.checkBoxShowDayNameDay.CheckAlign = ContentAlignment.MiddleRight;
            this.checkBoxShowDayNameDay.FlatStyle = FlatStyle.Flat;
            this.checkBoxShowDayNameDay.Font = new Font("Verdana", 7F);
            this.checkBoxShowDayNameDay.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxShowDayNameDay.Location = new Point(8, 224);
            this.checkBoxShowDayNameDay.Name = "checkBoxShowDayNameDay";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowDayNameDay, true);
            this.checkBoxShowDayNameDay.Size = new Size(184, 32);
            this.checkBoxShowDayNameDay.TabIndex = 12;
            this.checkBoxShowDayNameDay.Text = "Vis navn på dag i dagsvisning";
            this.checkBoxShowDayNameDay.Value = choices.undetermined;
            this.checkBoxShowDayNameDay.UseVisualStyleBackColor = false;
            // 
            // checkBoxShowDayNameWeek
            // 
            this.checkBoxShowDayNameWeek.BackColor = Color.Transparent;
            this.checkBoxShowDayNameWeek.CheckAlign = ContentAlignment.MiddleRight;
            this.checkBoxShowDayNameWeek.FlatStyle = FlatStyle.Flat;
            this.checkBoxShowDayNameWeek.Font = new Font("Verdana", 7F);
            this.checkBoxShowDayNameWeek.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxShowDayNameWeek.Location = new Point(8, 264);
            this.checkBoxShowDayNameWeek.Name = "checkBoxShowDayNameWeek";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowDayNameWeek, true);
            this.checkBoxShowDayNameWeek.Size = new Size(184, 24);
            this.checkBoxShowDayNameWeek.TabIndex = 13;
            this.checkBoxShowDayNameWeek.Text = "Vis navn på dag i ugevisning";
            this.checkBoxShowDayNameWeek.Value = choices.undetermined;
            this.checkBoxShowDayNameWeek.UseVisualStyleBackColor = false;
            // 
            // checkBoxShowDayNameMonth
            // 
            this.checkBoxShowDayNameMonth.BackColor = Color.Transparent;
            this.checkBoxShowDayNameMonth.CheckAlign = ContentAlignment.MiddleRight;
            this.checkBoxShowDayNameMonth.FlatStyle = FlatStyle.Flat;
            this.checkBoxShowDayNameMonth.Font = new Font("Verdana", 7F);
            this.checkBoxShowDayNameMonth.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxShowDayNameMonth.Location = new Point(8, 296);
            this.checkBoxShowDayNameMonth.Name = "checkBoxShowDayNameMonth";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowDayNameMonth, true);
            this.checkBoxShowDayNameMonth.Size = new Size(184, 32);
            this.checkBoxShowDayNameMonth.TabIndex = 14;
            this.checkBoxShowDayNameMonth.Text = "Vis navn på dag i månedsvisning";
            this.checkBoxShowDayNameMonth.Value = choices.undetermined;
            this.checkBoxShowDayNameMonth.UseVisualStyleBackColor = false;
            // 
            // label4
            // 
            this.label4.BackColor = Color.Transparent;
            this.label4.Font = new Font("Verdana", 7F);
            this.label4.Location = new Point(8, 342);
            this.label4.Name = "label4";
            this.label4.Size = new Size(168, 24);
            this.label4.TabIndex = 15;
            this.label4.Text = "Kalender åbnes i";
            // 
            // label5
            // 
            this.label5.BackColor = Color.Transparent;
            this.label5.Font = new Font("Verdana", 7F);
            this.label5.Location = new Point(267, 342);
            this.label5.Name = "label5";
            this.label5.Size = new Size(168, 24);
            this.label5.TabIndex = 16;
            this.label5.Text = "visning";
            // 
            // comboBoxDefaultSpanMode
            // 
            this.comboBoxDefaultSpanMode.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxDefaultSpanMode.Font = new Font("Verdana", 7F);
            this.comboBoxDefaultSpanMode.FormattingEnabled = true;
            this.comboBoxDefaultSpanMode.Items.AddRange(new object[] {
            "Dags",
            "Uge",
            "Måneds"});
            this.comboBoxDefaultSpanMode.Location = new Point(181, 339);
            this.comboBoxDefaultSpanMode.Name = "comboBoxDefaultSpanMode";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDefaultSpanMode, true);
            this.comboBoxDefaultSpanMode.Size = new Size(80, 20);
            this.comboBoxDefaultSpanMode.TabIndex = 17;
            // 
            // ctrlCalendarConfig
            // 
            this.BackColor = Color.White;
            this.Controls.Add(this.comboBoxDefaultSpanMode);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.checkBoxShowDayNameMonth);
            this.Controls.Add(this.checkBoxShowDayNameWeek);
            this.Controls.Add(this.checkBoxShowDayNameDay);
            this.Controls.Add(this.textBoxColumnWithBeforeColorOnly);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.checkBoxShowSunday);
            this.Controls.Add(this.checkBoxShowSaturday);
            this.Controls.Add(this.textBoxWorkDayEndHour);
            this.Controls.Add(this.textBoxWorkDayStartHour);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.labelCalendarFontSize);
            this.Controls.Add(this.textBoxCalendarFontSize);
            this.Name = "ctrlCalendarConfig";
            this.Size = new Size(512, 392);
            this.ResumeLayout(false);
            this.PerformLayout();

		} //InitializeComponent

        /// <summary>
        /// Returns the same watcher instance that InitializeComponent creates and registers the
        /// inputs with.
        /// </summary>
        public GUIWatcher GUIWatcher
        {
            get {
                return this.guiWatcher1;
            }
        }

        #region IConfigControl Members

        /// <summary>
        /// Fixed caption for this settings page.
        /// </summary>
        public string title
        {
            get
            {
                return "Kalender";
            }
        }

        public int position
        {
            get
            {
                return 1;
            }
        }

        #endregion
	}
}
