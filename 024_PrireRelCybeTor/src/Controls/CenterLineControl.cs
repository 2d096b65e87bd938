using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Input of a centre line (midline) offset of the orthodontic schema, in whole steps to either
	/// side of zero; raises ValueChanged when the value changes.
	/// </summary>
	public class CenterLineControl : UserControl
	{
		public event ValueChangedEventHandler ValueChanged;

		private NumericUpDown numericValue;

		public CenterLineControl()
		{
			this.numericValue = new NumericUpDown();
			this.SuspendLayout();
			this.numericValue.Dock = DockStyle.Fill;
			this.numericValue.Minimum = -20;
			this.numericValue.Maximum = 20;
			this.numericValue.TextAlign = HorizontalAlignment.Center;
			this.numericValue.ValueChanged += new EventHandler(this.numericValue_ValueChanged);
			this.Controls.Add(this.numericValue);
			this.Name = "CenterLineControl";
			this.Size = new System.Drawing.Size(60, 20);
			this.ResumeLayout(false);
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Value
		{
			get { return (int)numericValue.Value; }
			set { numericValue.Value = Math.Max(numericValue.Minimum, Math.Min(numericValue.Maximum, value)); }
		}

		private void numericValue_ValueChanged(object sender, EventArgs e)
		{
			if (ValueChanged != null)
			{
				ValueChanged(this, new ValueChangedEventArgs());
			}
		}
	}
}
