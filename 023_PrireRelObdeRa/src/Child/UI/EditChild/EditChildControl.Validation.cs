/*
 * Part of the child editing control: field validation handlers, archived/observation status
 * display, and read-only switching of the editable fields. The constructor subscribes both zip
 * boxes to one shared TextChanged handler and hooks the gui watcher's ContentChanged. The
 * Validating handlers mark bad input with errorProvider1 and return focus to the offending box.
 * ConfigureArchivedGUI sets the banner through ConfigureArchivedLabel, then locks or unlocks the
 * fields from the child details' manual-editing flag.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : UserControl
    {
        public EditChildControl()
            {
                InitializeComponent();
                // The primary and secondary zip boxes share one handler, so it must tell which box
                // raised the event from its sender.
                textBoxZip.TextChanged += this.textBoxZip_TextChanged;
                textBoxSecondaryZipCode.TextChanged += this.textBoxZip_TextChanged;
                guiWatcher1.ContentChanged += new EventHandler(this.guiWatcher1_ContentChanged);
            }


        #region validate
        private void validate_IntTextField(Object sender, System.ComponentModel.CancelEventArgs e)
            {
                System.Windows.Forms.TextBox textBox = (System.Windows.Forms.TextBox)sender;
                if (textBox.Text != "")
                {
                    try
                    {
                        int.Parse(textBox.Text);
                        errorProvider1.SetError(textBox, "");
                    }
                    catch (Exception)
                    {
                        // An out-of-range number such as "99999999999" is rejected the same way
                        // as non-numeric text. Focus is
                        // moved back so the user fixes the field before going on; e.Cancel is not
                        // set.
                        errorProvider1.SetError(textBox, "Must be numeric, or empty");
                        textBox.Focus();
                    }
                }
                else
                {
                    errorProvider1.SetError(textBox, "");
                }
            }

        /// <summary>
        /// Reads the text by fixed positions (day 0-1, month 3-4, year 6-9), so the separator
        /// characters are never checked and "01/02/2020" passes like "01-02-2020". Text shorter
        /// than ten characters makes Substring throw, which lands in the catch.
        /// </summary>
        private void validate_DateTextField(Object sender, System.ComponentModel.CancelEventArgs e)
            {
                System.Windows.Forms.TextBox textBox = (System.Windows.Forms.TextBox)sender;
                if (textBox.Text != "")
                {
                    try
                    {
                        int day = int.Parse(textBox.Text.Substring(0, 2));
                        int month = int.Parse(textBox.Text.Substring(3, 2));
                        int year = int.Parse(textBox.Text.Substring(6, 4));
                        // Building the DateTime is what rejects impossible dates: "31-04-2021"
                        // parses to day 31, month 4, and the constructor throws, so the error is
                        // shown.
                        DateTime dt = new DateTime(year, month, day);
                        errorProvider1.SetError(textBox, "");
                    }
                    catch (Exception)
                    {
                        errorProvider1.SetError(textBox, "Must be date on form dd-mm-yyyy or empty.");
                        textBox.Focus();
                    }
                }
                else
                {
                    errorProvider1.SetError(textBox, "");
                }

            }

        #endregion
        public void ConfigureArchivedLabel(bool archived, bool isObservation)
            {
                // Archived takes precedence for the text, so a child that is both archived and
                // under observation shows the archived banner.
                labelChildIsArchived.Text = archived ? "B A R N E T  E R  A R K I V E R E T" : "O B S";
                // The label stays visible when either flag is true and is hidden only when both
                // are false.
                labelChildIsArchived.Visible = archived |  isObservation;
            }

        public void ConfigureArchivedGUI(ChildObject child, ChildDetailsObject childDetails, bool isObservation)
            {
                ConfigureArchivedLabel(child.Archived, isObservation);

                // A null IsManualEditingAllowed counts as not allowed, so the fields end up
                // locked.
                if (childDetails.IsManualEditingAllowed.HasValue && (childDetails.IsManualEditingAllowed.Value))
                {
                    // This branch and the else branch toggle the same set of controls, so a
                    // control added to one must be added to the other.
                    textBoxFirstName.ReadOnly = false;
                    textBoxLastName.ReadOnly = false;
                    
                    textBoxAddress.ReadOnly = false;
                    textBoxZip.ReadOnly = false;
                    textBoxSecondaryAddress.ReadOnly = false;
                    textBoxSecondaryZipCode.ReadOnly = false;

                    choiceAuthorityZero.Enabled = true;
                    choiceAuthorityFive.Enabled = true;
                    choiceAuthorityPreSchool.Enabled = true;
                    choiceAuthorityPostSchool.Enabled = true;

                    comboBoxHomeCounty.Enabled = true;
                    labelSchoolName.Enabled = true;
                    checkBoxIsPhoneNumberProtected.Enabled = true;
                    checkBoxProtectedAddress.Enabled = true;
                    
                }
                else
                {

                    textBoxFirstName.ReadOnly = true;
                    textBoxLastName.ReadOnly = true;
                    
                    textBoxAddress.ReadOnly = true;
                    textBoxZip.ReadOnly = true;
                    textBoxSecondaryAddress.ReadOnly = true;
                    textBoxSecondaryZipCode.ReadOnly = true;

                    choiceAuthorityZero.Enabled = false;
                    choiceAuthorityFive.Enabled = false;
                    choiceAuthorityPreSchool.Enabled = false;
                    choiceAuthorityPostSchool.Enabled = false;

                    comboBoxHomeCounty.Enabled = false;
                    labelSchoolName.Enabled = false;
                    checkBoxIsPhoneNumberProtected.Enabled = false;
                    checkBoxProtectedAddress.Enabled = false;
                }

                // Resetting drops any explicitly set colour so BackColor reports its default, and
                // the next line stores that value back as an explicit setting.
                textBoxAddress.ResetBackColor(); 
                textBoxAddress.BackColor = textBoxAddress.BackColor;
            }

        /// <summary>
        /// Uses the same fixed-position parsing as validate_DateTextField but throws on text that
        /// handler would flag, so it expects already validated dd-mm-yyyy input.
        /// </summary>
        private DateTime ToDate(string s)
            {
                int day = int.Parse(s.Substring(0, 2));
                int month = int.Parse(s.Substring(3, 2));
                int year = int.Parse(s.Substring(6, 4));
                return new DateTime(year, month, day);
            }
    }
}
