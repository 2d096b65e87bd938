/*
 * Pairs a yes/no answer box with a description text box whose text counts only when the answer
 * equals TextEnabled. A GUIWatcher reports changes on both children to guiWatcher1_ContentChanged,
 * which either enables the text box or clears and disables it, then raises ValueChanged. The
 * NullableValue setter also raises ValueChanged. SetValue loads an answer and its text together,
 * and Value, Description and IsValid read them back under the same rule.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Controls
{
	public class YesNoDescription : System.Windows.Forms.UserControl
	{
        #region Events

        public event System.EventHandler ValueChanged;

        protected virtual void OnValueChanged(EventArgs e)
        {
            if (ValueChanged != null)
                ValueChanged(this, null);
        }

        #endregion
        #region Fields

        internal CheckBoxYesNo CheckBoxYesNoValue;
		internal TextBox textBoxDescription;
        private GUIWatcher guiWatcher1;
		private System.ComponentModel.IContainer components;

		/// <summary>
		/// The answer that unlocks the description; it defaults to yes.
		/// </summary>
		private choices textEnabled = choices.yes;
	
		#endregion

		public YesNoDescription()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

        /// <summary>
        /// True once the answer box holds yes or no, false while it is unanswered.
        /// </summary>
        public bool AnyCheck
        {
            get
            {
                if (this.CheckBoxYesNoValue.NullableValue.HasValue)
                    return true;

                return false;
            }
        }

		public choices? NullableValue
		{
			get
			{
				return this.CheckBoxYesNoValue.NullableValue;
			}
			set
			{
				this.CheckBoxYesNoValue.NullableValue = value;
                OnValueChanged(EventArgs.Empty);
			}
		}

		public  void SetValue(bool? value, string description)
		{
			SetValue(value, description, this.CheckBoxYesNoValue, this.textBoxDescription);
		}


		/// <summary>
		/// Keeps the text only when the answer matches TextEnabled and blanks it otherwise; for
		/// example, with TextEnabled set to no, (false, "late") keeps "late" but (true, "late")
		/// stores "". A null answer clears both the answer and the text.
		/// </summary>
		private  void SetValue(bool? checkValue, string textValue, CheckBoxYesNo check, TextBox tb)
		{
			if(checkValue != null)
			{
				if(checkValue.Value == true)
				{
					check.NullableValue = choices.yes;
					if(this.TextEnabled == choices.yes)
						tb.Text = textValue;
					else
						tb.Text = "";
				}
				else
				{
					check.NullableValue = choices.no;
					if(this.TextEnabled == choices.no)
						tb.Text = textValue;
					else
						tb.Text = "";
				}
			}
			else
			{
				check.NullableValue = null;
				tb.Text = "";
			}
		}

		#region Properties

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            TextBox tb = null;
 
            // Only a change in the answer box re-gates the text box; edits to the description go
            // straight to raising ValueChanged.
            if (sender ==  this.CheckBoxYesNoValue)
            {
                tb = this.textBoxDescription;
            }

            if (tb != null)
            {
                CheckBoxYesNo cb = (CheckBoxYesNo)sender;

                if (cb.NullableValue != null && cb.NullableValue == this.TextEnabled)
                {
                    tb.Enabled = true;
                }
                else
                {
                    // The text is cleared so that switching back to the matching answer starts
                    // from an empty description.
                    tb.Text = "";
                    tb.Enabled = false;
                }
            }

            OnValueChanged(EventArgs.Empty);
        }

		public bool? Value
		{
			get
			{
				bool? val = null;

				if(this.CheckBoxYesNoValue.NullableValue != null)
				{
					if(this.CheckBoxYesNoValue.NullableValue.Value == choices.yes)
					{
						val = true;
					}
					else
					{
						val = false;
					}
				}
				
				return val;
			}
		}

		public string Description
		{
			get
			{
				if(CheckBoxYesNoValue.NullableValue != null)
				{
					// No answer, or an answer that does not match TextEnabled, yields an empty
					// string even if the text box still holds text.
					if (this.CheckBoxYesNoValue.NullableValue.Value == this.TextEnabled)
					{
						return this.textBoxDescription.Text;
					}
				}
				return "";
			}
		}

        public void Clear()
        {
            CheckBoxYesNoValue.NullableValue = null;
            textBoxDescription.Text = "";
        }

		public choices TextEnabled
		{
			set
			{
				textEnabled = value;
			}
			get
			{
				return textEnabled;
			}
		}

		public bool IsValid
		{
			get
			{
				// Invalid only when the answer matches TextEnabled and its description is empty;
				// an unanswered control counts as valid.
				if(NullableValue != null)
				{
					if(NullableValue == TextEnabled)
						if(Description.Length == 0)
							return false;
				}

				return true;
			}
		}
		#endregion

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.CheckBoxYesNoValue = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.textBoxDescription = new PrireRel.ObdeRa.Controls.TextBox();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.SuspendLayout();
			// 
			// CheckBoxYesNoValue
			// 
			this.CheckBoxYesNoValue.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
			this.CheckBoxYesNoValue.Location = new System.Drawing.Point(-8, -4);
			this.CheckBoxYesNoValue.Name = "CheckBoxYesNoValue";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoValue, true);
			this.CheckBoxYesNoValue.NullableValue = null;
			this.CheckBoxYesNoValue.Size = new System.Drawing.Size(86, 17);
			this.CheckBoxYesNoValue.TabIndex = 1;
			this.CheckBoxYesNoValue.UseMorFarLabels = false;
			this.CheckBoxYesNoValue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// textBoxDescription
			// 
			this.textBoxDescription.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.textBoxDescription.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDescription.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxDescription.Location = new System.Drawing.Point(0, 15);
			this.textBoxDescription.MaxLength = 255;
			this.textBoxDescription.Name = "textBoxDescription";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxDescription, true);
			this.textBoxDescription.Size = new System.Drawing.Size(69, 19);
			this.textBoxDescription.TabIndex = 2;
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// YesNoDescription
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
			this.Controls.Add(this.CheckBoxYesNoValue);
			this.Controls.Add(this.textBoxDescription);
			this.Name = "YesNoDescription";
			this.Size = new System.Drawing.Size(80, 36);
			this.ResumeLayout(false);
			this.PerformLayout();

		}
	}
}
