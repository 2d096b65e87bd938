/*
 * Hosts a DateTimePicker as an answer control whose single Answer carries the picked date as a
 * culture-invariant string under SKSCode. Initialize takes the code, width and display format from
 * the DQAnswer's properties and resets the picker to the current time. SetAnswer parses a stored
 * string with the same invariant culture, so values round-trip regardless of the user's regional
 * settings.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.Globalization;

	using PrireRel.Controls;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;

	public class DynamicDatePicker : AnswerControlBase
	{
		private System.Windows.Forms.DateTimePicker dateTimePicker1;
		private System.ComponentModel.Container components = null;
		
		private string SKSCode;

		public DynamicDatePicker()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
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
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.SuspendLayout();
			// 
			// dateTimePicker1
			// 
			this.dateTimePicker1.CalendarForeColor = System.Drawing.Color.Black;
			this.dateTimePicker1.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.dateTimePicker1.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.dateTimePicker1.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePicker1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dateTimePicker1.Location = new System.Drawing.Point(0, 0);
			this.dateTimePicker1.Name = "dateTimePicker1";
			this.dateTimePicker1.Size = new System.Drawing.Size(332, 20);
			this.dateTimePicker1.TabIndex = 0;
			this.dateTimePicker1.Value = new System.DateTime(2006, 11, 22, 15, 4, 15, 830);
			this.dateTimePicker1.Enter += new System.EventHandler(this.dateTimePicker1_Enter);
			this.BackColor = Color.White;  
			this.Controls.Add(this.dateTimePicker1);
			this.Name = "DynamicDatePicker";
			this.Size = new System.Drawing.Size(332, 24);
			this.ResumeLayout(false);
		}
		#endregion

		public override void Initialize(DQAnswer ans)
		{
			base.Initialize (ans);
            // Set from the DQAnswer first, so it has a value even when the SKSCode property is
            // absent. A present property overrides it and is copied back onto the DQAnswer.
            this.SKSCode = ans.SKSCode;

			if(ans.AnswerControlProperties["SKSCode"] != null)
			{
				try
				{
					this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
					ans.SKSCode = this.SKSCode;
				}
				catch(Exception e) {}
			}

			if(ans.AnswerControlProperties["Width"] != null)
			{
				try
				{
					System.Int32 width = System.Int32.Parse((string)ans.AnswerControlProperties["Width"]);
					dateTimePicker1.Width = width;
					this.Width = width;
				}
				catch(Exception e) {}
			}

			if (ans.AnswerControlProperties.ContainsKey("Format"))
			{
				try
				{
					dateTimePicker1.Format = (DateTimePickerFormat)Enum.Parse(typeof(DateTimePickerFormat), (string)ans.AnswerControlProperties["Format"]);
				}
				catch(Exception e) {}
			}
			// Applied only if the format is Custom at this point, so Format has to be read first.
			// A CustomFormat without Format set to Custom is ignored.
			if (ans.AnswerControlProperties.ContainsKey("CustomFormat"))
			{
				try
				{
					if (dateTimePicker1.Format == DateTimePickerFormat.Custom)
					{
						dateTimePicker1.CustomFormat= (string)ans.AnswerControlProperties["CustomFormat"];
					}
				}
				catch(Exception e) {}
			}

			// Replaces the designer's fixed start value. A saved answer applied later through
			// SetAnswer replaces this in turn.
			dateTimePicker1.Value = DateTime.Now;
		}

		public override void SetTabOrder(ref int index)
		{
			base.SetTabOrder(ref index);
			SetTabIndex(dateTimePicker1, ref index);
		}


		public override Hashtable GetAnswers()
		{
			Hashtable ht = new Hashtable();
            
            Answer ans = new Answer();
			ans.SKSCode = SKSCode;
			ans.Key = SKSCode;
			ans.Value = dateTimePicker1.Value.ToString(CultureInfo.InvariantCulture);
			ht[ans.SKSCode] = ans;
				
			return ht;
		}

		public override void SetAnswer(Answer answer)
		{
			try
			{
				// A non-string value is ignored. A string that fails to parse is written to the
				// console, and the picker keeps its value.
				string s = answer.Value as string;
				if(s!=null)
				{
					DateTime d = DateTime.Parse(s, CultureInfo.InvariantCulture);
					dateTimePicker1.Value = d;
				}
			}
			catch (Exception e)
			{
				Console.Write(e);
			}
		}

		private void dateTimePicker1_Enter(object sender, System.EventArgs e)
		{
			OnRequestFocus(dateTimePicker1, 0, 0);
		}
	}
}
