/*
 * Shows one question of a schema as a row: a title, five checkboxes for graded answers from Normal
 * to MassiveOddBehavior, a disabled score box and an empty label that carries the validation error
 * icon. Callers set Title, Score and Answer to show stored data and read Answer back; the Answer
 * setter maps the enum to one checked box. When the GUI watcher reports a change to a box,
 * guiWatcher1_ContentChanged unchecks the other boxes and raises ValueChanged, so the boxes act as
 * a single choice. IsValid and ResetValidationLabel drive the error provider on labelValidation.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM.ADBBSchema;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.UI.ADBBSchema;
using PrireRel.ObdeRa.Controls;


namespace PrireRel.ObdeRa.Child.UI.ADBBSchema
{
   public partial class ADBBSchemaQuestion : UserControl
   {
      public ADBBSchemaQuestion()
      {
         InitializeComponent();
         // Clears the designer placeholder text so the label shows nothing and only anchors the
         // error icon set by IsValid.
         labelValidation.Text = "";
      }

      public string Title
      {
         get
         {
            return labelTitle.Text;
         }
         set
         {
            labelTitle.Text = value;
         }
      }

      /// <summary>
      /// Write-only; null shows an empty box, and a value such as 3 shows "3".
      /// </summary>
      public int? Score
      {
         set
         {
            if (value.HasValue)
               textBoxScore.Text = value.ToString();
            else
               textBoxScore.Text = "";
         }
      }

      public ADBBJournalSchemaDataObject.Answers? Answer
      {
         set
         {
            // All five boxes are cleared first so at most one stays checked after the switch; an
            // enum value without a case leaves all of them unchecked.
            checkBoxNormal.Checked = false;
            checkBoxABitOddBehavior.Checked = false;
            checkBoxOddBehavior.Checked = false;
            checkBoxVeryOddBehavior.Checked = false;
            checkBoxMassiveOddBehavior.Checked = false;

            if (value.HasValue)
            {
               switch (value.Value)
               {
                  case ADBBJournalSchemaDataObject.Answers.Normal:
                     {
                        checkBoxNormal.Checked = true;
                     }
                     break;

                  case ADBBJournalSchemaDataObject.Answers.ABitOddBehavior:
                     {
                        checkBoxABitOddBehavior.Checked = true;
                     }
                     break;

                  case ADBBJournalSchemaDataObject.Answers.OddBehavior:
                     {
                        checkBoxOddBehavior.Checked = true;
                     }
                     break;

                  case ADBBJournalSchemaDataObject.Answers.VeryOddBehavior:
                     {
                        checkBoxVeryOddBehavior.Checked = true;
                     }
                     break;

                  case ADBBJournalSchemaDataObject.Answers.MassiveOddBehavior:
                     {
                        checkBoxMassiveOddBehavior.Checked = true;
                     }
                     break;
               }
            }

            // Only a null answer clears the error mark; a concrete answer leaves any earlier mark
            // until IsValid runs again.
            if (false == value.HasValue)
               ResetValidationLabel();
         }
         // Tests the boxes in order from Normal to MassiveOddBehavior and returns the first
         // checked one, or null when none is.
         get
         {
            if (checkBoxNormal.Checked)
               return ADBBJournalSchemaDataObject.Answers.Normal;

            if (checkBoxABitOddBehavior.Checked)
               return ADBBJournalSchemaDataObject.Answers.ABitOddBehavior;

            if (checkBoxOddBehavior.Checked)
               return ADBBJournalSchemaDataObject.Answers.OddBehavior;

            if (checkBoxVeryOddBehavior.Checked)
               return ADBBJournalSchemaDataObject.Answers.VeryOddBehavior;

            if (checkBoxMassiveOddBehavior.Checked)
               return ADBBJournalSchemaDataObject.Answers.MassiveOddBehavior;

            return null;
         }
      }

      /// <summary>
      /// Tests the same five boxes as the Answer getter, so it is true exactly when that getter
      /// returns a value.
      /// </summary>
      bool AnyChecked()
      {
         if (checkBoxNormal.Checked)
            return true;

         if (checkBoxABitOddBehavior.Checked)
            return true;

         if (checkBoxOddBehavior.Checked)
            return true;

         if (checkBoxVeryOddBehavior.Checked)
            return true;

         if (checkBoxMassiveOddBehavior.Checked)
            return true;

         return false;
      }

      /// <summary>
      /// Clear the score (the textbox).
      /// </summary>
      internal void ClearScore()
      {         
         textBoxScore.Text = "";
      }

      /// <summary>
      /// Clears any earlier mark first, so a row answered since the last check loses its error;
      /// with no box checked it puts the message on labelValidation and returns false.
      /// </summary>
      internal bool IsValid()
      {
         ResetValidationLabel();

         if (AnyChecked())
            return true;

         errorProvider1.SetError(labelValidation, "Mangler at udfylde");

         return false;
      }

      internal void ResetValidationLabel()
      {
         // ErrorProvider treats an empty message as no error and removes the icon.
         errorProvider1.SetError(labelValidation, String.Empty);
      }

      protected virtual void OnValueChanged(EventArgs e)
      {
         // Copying the delegate to a local keeps the null check and the call on the same instance
         // if a handler is removed in between.
         EventHandler eh = ValueChanged;
         if (eh != null)
         {
            eh(this, e);
         }
      }

      public event EventHandler ValueChanged;

      /// <summary>
      /// Unchecking the only checked box leaves none checked, so Answer becomes null and
      /// ValueChanged is still raised.
      /// </summary>
      private void guiWatcher1_ContentChanged(object sender, EventArgs e)
      {
         if (this.checkBoxABitOddBehavior != sender)
            if (this.checkBoxABitOddBehavior.Checked)
               this.checkBoxABitOddBehavior.Checked = false;

         if (this.checkBoxMassiveOddBehavior != sender)
            if (this.checkBoxMassiveOddBehavior.Checked)
               this.checkBoxMassiveOddBehavior.Checked = false;

         if (this.checkBoxNormal != sender)
            if (this.checkBoxNormal.Checked)
               this.checkBoxNormal.Checked = false;

         if (this.checkBoxOddBehavior != sender)
            if (this.checkBoxOddBehavior.Checked)
               this.checkBoxOddBehavior.Checked = false;

         if (this.checkBoxVeryOddBehavior != sender)
            if (this.checkBoxVeryOddBehavior.Checked)
               this.checkBoxVeryOddBehavior.Checked = false;

         OnValueChanged(EventArgs.Empty);
      }
   }
}
