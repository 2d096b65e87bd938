/*
 * A user control for editing one growth-chart measurement, a date and a height in centimetres,
 * which it exchanges with a GrowthChartDataObject through the GrowthChartObject property. Setting
 * the property stores the object and copies its date and height into the picker and text box.
 * Reading the property creates an object if none is stored, then copies the control values back
 * into it.
 */
using System;
using System.Drawing;
using System.ComponentModel;

using System.Windows.Forms;

using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart
{
	public class ctrlEditGrowthChartEntry : System.Windows.Forms.UserControl
	{
        internal PrireRel.Controls.DateTimePicker dateTimePicker1;
        internal PrireRel.Controls.TextBox textBoxHeight;
        private PrireRel.Controls.Label label1;
        private System.ComponentModel.Container components = null;
        private PrireRel.Controls.Label label2;
        private PrireRel.CybeTor.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// The single instance that the getter writes control values into. It stays null until the
        /// first read or set.
        /// </summary>
        private PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators.GrowthChartDataObject _GrowthChartDataObject = null;

		public ctrlEditGrowthChartEntry()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

        #region Component Designer generated code
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.dateTimePicker1 = new PrireRel.Controls.DateTimePicker();
            this.label1 = new PrireRel.Controls.Label();
            this.textBoxHeight = new PrireRel.Controls.TextBox();
            this.label2 = new PrireRel.Controls.Label();
            this.guiValidator1 = new PrireRel.CybeTor.Controls.GUIValidator(this.components);
            this.SuspendLayout();
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.CalendarForeColor = System.Drawing.Color.Black;
            this.dateTimePicker1.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
            this.dateTimePicker1.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
            this.dateTimePicker1.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePicker1.CustomFormat = "dd-MM-yyyy";
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePicker1.Location = new System.Drawing.Point(132, 32);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(112, 20);
            this.dateTimePicker1.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Office2003WithoutGrip;
            this.dateTimePicker1.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label1.Location = new System.Drawing.Point(44, 32);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(80, 28);
            this.label1.TabIndex = 1;
            this.label1.Text = "Dato";
            // 
            // textBoxHeight
            // 
            this.textBoxHeight.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxHeight.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxHeight.Location = new System.Drawing.Point(132, 72);
            this.textBoxHeight.Name = "textBoxHeight";
            this.textBoxHeight.TabIndex = 2;
            this.textBoxHeight.Text = "";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label2.Location = new System.Drawing.Point(44, 72);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(84, 24);
            this.label2.TabIndex = 3;
            this.label2.Text = "Højde, cm";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.Enabled = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // ctrlEditGrowthChartEntry
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Controls.Add(this.label2);
            this.Controls.Add(this.textBoxHeight);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.dateTimePicker1);
            this.Name = "ctrlEditGrowthChartEntry";
            this.Size = new System.Drawing.Size(304, 136);
            this.ResumeLayout(false);

        }
        #endregion

        public PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators.GrowthChartDataObject GrowthChartObject
        {
            get
            {
                if (_GrowthChartDataObject == null)
                    _GrowthChartDataObject = new PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators.GrowthChartDataObject();

                // Every read copies the current control values into the same cached instance.
                // Callers that keep the returned object will see it change on later reads. A
                // height that is not a number is shown to the user and gives null.
                return GetGrowthChartDataObjectData() ? _GrowthChartDataObject : null;
            }
            // The given instance becomes the cached object, so later reads of the property write
            // into the caller's object in place.
            set
            {
                _GrowthChartDataObject = value;
                SetGrowthChartDataObject();
            }
        }

        /// <summary>
        /// Returns true once both values are stored. Any exception thrown in the block gives false
        /// after the message box, such as a FormatException for text like "abc" or an empty box.
        /// Double.Parse reads the text with the current culture's number format.
        /// </summary>
        private bool GetGrowthChartDataObjectData()
        {
            try
            {
                // The height is parsed first, so a height that does not parse leaves the date and
                // the height as they were.
                double height = Double.Parse(textBoxHeight.Text);
                _GrowthChartDataObject.MeasurementDate = dateTimePicker1.Value;
                _GrowthChartDataObject.HeightInCm = height;
                return true;
            }
            catch (Exception e)
            {
                Console.Write(e);
                MessageBox.Show("Højden skal være et tal.");
                return false;
            }
        }

        /// <summary>
        /// Copies the stored object into the controls. The setter calls this after the object has
        /// been assigned.
        /// </summary>
        private void SetGrowthChartDataObject()
        {
            dateTimePicker1.Value = _GrowthChartDataObject.MeasurementDate;
            textBoxHeight.Text = _GrowthChartDataObject.HeightInCm.ToString();
        }
	}
}
