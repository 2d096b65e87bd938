/*
 * A row of four yes/no-with-description controls (Zero, Five, PreSchool, PostSchool) under an
 * entity label and a question label. Callers load values with the Set methods and read them back
 * through the nullable bool and description properties. guiWatcher1 watches all four controls, and
 * its ContentChanged event is passed on as this control's ValueChanged. SetFocusOnly keeps only
 * one of the four as a tab stop. Once it has been called, FocusEnter moves that single tab stop to
 * whichever control gains focus and raises SingleFocusChanged.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
	public class YesNoStrip : UserControl
   {
      private System.ComponentModel.IContainer components;
      private PrireRel.ObdeRa.Controls.Label labelEntity;
      private PrireRel.ObdeRa.Controls.Label labelQuestion;
      private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
      private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionZero;
      private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionFive;
      private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionPreSchool;
      private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionPostSchool;
      
      public event SingleFocusEventHandler SingleFocusChanged;

		public YesNoStrip()
		{
         InitializeComponent();
		}

      public string EntityLabel
      {
         get
         {
            return labelEntity.Text;
         }
         set
         {
            labelEntity.Text = value;
         }
      }

      public string QuestionLabel
      {
         get
         {
            return labelQuestion.Text;
         }
         set
         {
            labelQuestion.Text = value;
         }
      }

      /// <summary>
      /// The controls are checked in order, so this returns true at the first one that holds a
      /// value. It returns false only when all four are null.
      /// </summary>
      public bool AnyCheck
      {
         get
         {
            if (yesNoDescriptionZero.Value.HasValue) return true;
            if (yesNoDescriptionFive.Value.HasValue) return true;
            if (yesNoDescriptionPreSchool.Value.HasValue) return true;
            if (yesNoDescriptionPostSchool.Value.HasValue) return true;
            return false;
         }
      }

      /// <summary>
      /// The strip is valid only if all four controls report valid; one invalid control makes the
      /// whole strip invalid.
      /// </summary>
      public bool IsValid
      {
         get
         {
            if (!yesNoDescriptionZero.IsValid || !yesNoDescriptionFive.IsValid || !yesNoDescriptionPreSchool.IsValid || !yesNoDescriptionPostSchool.IsValid) 
               return false;
            return true;
         }
      }
      
      public event EventHandler ValueChanged; 
      /// <summary>
      /// The delegate is null when nothing has subscribed, so it is checked before the event is
      /// raised.
      /// </summary>
      protected virtual void OnValueChanged(EventArgs e)
      {
         if (ValueChanged != null)
            ValueChanged(this, e);
      }

      public void SetZero(bool? value, string description)
      {
         SetValue(value, description, yesNoDescriptionZero);
      }
      
      public void SetFive(bool? value, string description)
      {
         SetValue(value, description, yesNoDescriptionFive);
      }

      public void SetPreSchool(bool? value, string description)
      {
         SetValue(value, description, yesNoDescriptionPreSchool);
      }

      public void SetPostSchool(bool? value, string description)
      {
         SetValue(value, description, yesNoDescriptionPostSchool);
      }

      /// <summary>
      /// All four public setters use this, passing both the checked state and the text to the
      /// chosen control in a single call.
      /// </summary>
      private void SetValue(bool? checkValue, string textValue, PrireRel.ObdeRa.Controls.YesNoDescription ynd)
      {
         ynd.SetValue(checkValue, textValue);
      }

      /// <summary>
      /// InitializeComponent registers each of the four controls with the watcher. An edit in any
      /// of them therefore surfaces as one ValueChanged event with empty args.
      /// </summary>
      private void guiWatcher1_ContentChanged(object sender, EventArgs e)
      {
         OnValueChanged(EventArgs.Empty);
      }

      public bool? Zero
      {
         get
         {
            return yesNoDescriptionZero.Value;
         }
      }

      public bool? Five
      {
         get
         {
            return yesNoDescriptionFive.Value;
         }
      }

      public bool? PreSchool
      {
         get
         {
            return yesNoDescriptionPreSchool.Value;
         }
      }

      public bool? PostSchool
      {
         get
         {
            return yesNoDescriptionPostSchool.Value;
         }
      }

      public string ZeroDescription
      {
         get
         {
            return yesNoDescriptionZero.Description;            
         }
      }

      public string FiveDescription
      {
         get
         {
            return yesNoDescriptionFive.Description;            
         }
      }

      public string PreSchoolDescription
      {
         get
         {
            return yesNoDescriptionPreSchool.Description;            
         }
      }

      public string PostSchoolDescription
      {
         get
         {
            return yesNoDescriptionPostSchool.Description;            
         }
      }
                  
      public void Clear()
      {
         yesNoDescriptionZero.Clear();
         yesNoDescriptionFive.Clear();
         yesNoDescriptionPreSchool.Clear();
         yesNoDescriptionPostSchool.Clear();
      }      
      
      /// <summary>
      /// -1 means SetFocusOnly has never run, and FocusEnter does nothing while the value stays
      /// negative.
      /// </summary>
      private int lastSingleFocus = -1;
      
      /// <summary>
      /// A repeated index returns at once, so SingleFocusChanged is not raised twice. Otherwise all
      /// tab stops are cleared and only the chosen one is set. For example, SetFocusOnly(2) leaves
      /// only PreSchool tabbable. An index outside 0 to 3 leaves none tabbable but is still stored
      /// and still raises the event.
      /// </summary>
      public void SetFocusOnly(int control)
		{
			if (lastSingleFocus == control)
				return;
         lastSingleFocus = control;

         yesNoDescriptionZero.TabStop = false;
         yesNoDescriptionFive.TabStop = false;
         yesNoDescriptionPreSchool.TabStop = false;
         yesNoDescriptionPostSchool.TabStop = false;

         switch(control)
         {
            case 0:
               yesNoDescriptionZero.TabStop = true;
               break;
				
            case 1:
               yesNoDescriptionFive.TabStop = true;
               break;

			case 2:
               yesNoDescriptionPreSchool.TabStop = true;
               break;

			case 3:
               yesNoDescriptionPostSchool.TabStop = true;
               break;
         }

			if (SingleFocusChanged != null)
				SingleFocusChanged(this, control);
      }

      /// <summary>
      /// This is wired to the Enter event of all four controls, and each sender maps to its index.
      /// Entering the control that already holds the tab stop changes nothing, because SetFocusOnly
      /// ignores a repeated index.
      /// </summary>
      private void FocusEnter(object sender, System.EventArgs e)
      {
         if (lastSingleFocus < 0)
            return;

         if (sender == yesNoDescriptionZero)
         {
            SetFocusOnly(0);
         }

         if (sender == yesNoDescriptionFive)
         {
            SetFocusOnly(1);
         }

         if (sender == yesNoDescriptionPreSchool)
         {
            SetFocusOnly(2);
         }

         if (sender == yesNoDescriptionPostSchool)
         {
            SetFocusOnly(3);
         }
      }
      
      /// <summary>
      /// The setter pushes every new value to all four controls, so they always share one setting.
      /// </summary>
      private choices textEnabled = choices.yes;
      
      public choices TextEnabled
      {
         get
         {
            return textEnabled;
         }
         set
         {
            textEnabled = value;
            yesNoDescriptionZero.TextEnabled = textEnabled;
            yesNoDescriptionFive.TextEnabled = textEnabled;
            yesNoDescriptionPreSchool.TextEnabled = textEnabled;
            yesNoDescriptionPostSchool.TextEnabled = textEnabled;
         }
      }

      /// <summary>
      /// The int is the index passed to SetFocusOnly, with 0 to 3 meaning Zero, Five, PreSchool and
      /// PostSchool.
      /// </summary>
      public delegate void SingleFocusEventHandler(YesNoStrip sender, int control);

		/// <summary>
		/// components is the container passed to guiWatcher1's constructor in InitializeComponent.
		/// </summary>
		protected override void Dispose(bool disposing)
      {
         if (disposing)
         {
            if (components != null)
               components.Dispose();
         }
         base.Dispose(disposing);
      }
      
      #region Component Designer generated code
      /// <summary>
      /// Each yes/no control starts with a null value, is registered with the watcher and has its
      /// Enter event wired to FocusEnter. From left to right at x 80, 165, 250 and 335, the
      /// controls take tab indices 113 to 116.
      /// </summary>
      private void InitializeComponent()
      {
         this.components = new System.ComponentModel.Container();
         this.yesNoDescriptionPostSchool = new PrireRel.ObdeRa.Controls.YesNoDescription();
         this.yesNoDescriptionPreSchool = new PrireRel.ObdeRa.Controls.YesNoDescription();
         this.yesNoDescriptionFive = new PrireRel.ObdeRa.Controls.YesNoDescription();
         this.yesNoDescriptionZero = new PrireRel.ObdeRa.Controls.YesNoDescription();
         this.labelEntity = new PrireRel.ObdeRa.Controls.Label();
         this.labelQuestion = new PrireRel.ObdeRa.Controls.Label();
         this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
         this.SuspendLayout();
         // 
         // yesNoDescriptionPostSchool
         // 
         this.yesNoDescriptionPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
         this.yesNoDescriptionPostSchool.Location = new System.Drawing.Point(335, 0);
         this.yesNoDescriptionPostSchool.Name = "yesNoDescriptionPostSchool";
         this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionPostSchool, true);
			this.yesNoDescriptionPostSchool.NullableValue = null;
         this.yesNoDescriptionPostSchool.Size = new System.Drawing.Size(80, 36);
         this.yesNoDescriptionPostSchool.TabIndex = 116;
         this.yesNoDescriptionPostSchool.Enter += new System.EventHandler(FocusEnter);
         // 
         // yesNoDescriptionPreSchool
         // 
         this.yesNoDescriptionPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
         this.yesNoDescriptionPreSchool.Location = new System.Drawing.Point(250, 0);
         this.yesNoDescriptionPreSchool.Name = "yesNoDescriptionPreSchool";
         this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionPreSchool, true);
			this.yesNoDescriptionPreSchool.NullableValue = null;
         this.yesNoDescriptionPreSchool.Size = new System.Drawing.Size(80, 36);
         this.yesNoDescriptionPreSchool.TabIndex = 115;
         this.yesNoDescriptionPreSchool.Enter += new System.EventHandler(FocusEnter);
         // 
         // yesNoDescriptionFive
         // 
         this.yesNoDescriptionFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
         this.yesNoDescriptionFive.Location = new System.Drawing.Point(165, 0);
         this.yesNoDescriptionFive.Name = "yesNoDescriptionFive";
         this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionFive, true);
			this.yesNoDescriptionFive.NullableValue = null;
         this.yesNoDescriptionFive.Size = new System.Drawing.Size(80, 36);
         this.yesNoDescriptionFive.TabIndex = 114;
         this.yesNoDescriptionFive.Enter += new System.EventHandler(FocusEnter);
         // 
         // yesNoDescriptionZero
         // 
         this.yesNoDescriptionZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
         this.yesNoDescriptionZero.Location = new System.Drawing.Point(80, 0);
         this.yesNoDescriptionZero.Name = "yesNoDescriptionZero";
         this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionZero, true);
			this.yesNoDescriptionZero.NullableValue = null;
         this.yesNoDescriptionZero.Size = new System.Drawing.Size(80, 36);
         this.yesNoDescriptionZero.TabIndex = 113;
         this.yesNoDescriptionZero.Enter += new System.EventHandler(FocusEnter);
         // 
         // labelEntity
         // 
         this.labelEntity.BackColor = System.Drawing.Color.Transparent;
         this.labelEntity.Font = new System.Drawing.Font("Verdana", 7F);
         this.labelEntity.ImeMode = System.Windows.Forms.ImeMode.NoControl;
         this.labelEntity.Location = new System.Drawing.Point(-3, 0);
         this.labelEntity.Name = "labelEntity";
         this.labelEntity.Size = new System.Drawing.Size(72, 16);
         this.labelEntity.TabIndex = 105;
         this.labelEntity.Text = "Barn";
         // 
         // labelQuestion
         // 
         this.labelQuestion.BackColor = System.Drawing.Color.Transparent;
         this.labelQuestion.Font = new System.Drawing.Font("Verdana", 7F);
         this.labelQuestion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
         this.labelQuestion.Location = new System.Drawing.Point(-3, 16);
         this.labelQuestion.Name = "labelQuestion";
         this.labelQuestion.Size = new System.Drawing.Size(88, 16);
         this.labelQuestion.TabIndex = 112;
         this.labelQuestion.Text = "Hvis ja, hvilke";
         // 
         // guiWatcher1
         // 
         this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
         // 
         // YesNoStrip
         // 
         this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
         this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
         this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
         this.Controls.Add(this.yesNoDescriptionPostSchool);
         this.Controls.Add(this.yesNoDescriptionPreSchool);
         this.Controls.Add(this.yesNoDescriptionFive);
         this.Controls.Add(this.yesNoDescriptionZero);
         this.Controls.Add(this.labelEntity);
         this.Controls.Add(this.labelQuestion);
         this.Name = "YesNoStrip";
         this.Size = new System.Drawing.Size(415, 37);
         this.ResumeLayout(false);

      }
      #endregion      
		
	}
}
