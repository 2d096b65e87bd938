/*
 * Keeps the child-editing control's inputs consistent as the user edits. One content-change
 * handler enables each follow-up text box only when its yes/no choice is yes, clearing most of
 * them when it is not. Paired check boxes are kept as opposites of each other, and archiving also
 * locks the active/passive pair. The Disable methods drop optional tab pages without moving the
 * selected position.
 */
using log4net;
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.EditChild {
    public partial class EditChildControl : System.Windows.Forms.UserControl {
        /// <summary>
        /// Logger named after the declaring type and shared by every instance.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Each branch compares the sender with a specific control, so only the dependent field of
        /// the control that changed is updated.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e) {
            //prevent recursion.
            guiWatcher1.ContentChanged -= new EventHandler(this.guiWatcher1_ContentChanged);
            if (sender == this.choiceDayCareOffer) {
                toggleOtherDayCare();
            }
            if (sender == this.CheckBoxYesNoAttendAfterSchoolClub) {
                // A null choice counts as "not yes". The club-name box is then emptied and
                // disabled, just as it is for an explicit no.
                if ((CheckBoxYesNoAttendAfterSchoolClub.NullableValue != null) && (CheckBoxYesNoAttendAfterSchoolClub.NullableValue == Framework.choices.yes)) {
                    textBoxAfterSchoolClubName.Enabled = true;
                } else {
                    textBoxAfterSchoolClubName.Text = "";
                    textBoxAfterSchoolClubName.Enabled = false;
                }
            }
            try {
                if (sender == CheckBoxYesNoIssuesInParenthood) {
                    if (CheckBoxYesNoIssuesInParenthood.Value == Framework.choices.yes) {
                        textBoxIssuesWithParenthood.Enabled = true;
                    } else {
                        textBoxIssuesWithParenthood.Enabled = false;
                    }
                }
                // The four LivesWithOthers pairs follow the same rule: a yes enables the text box,
                // and anything else disables and empties it.
                if (sender == CheckBoxLivesWithOthersZero) {
                    if (CheckBoxLivesWithOthersZero.Value == Framework.choices.yes) {
                        textBoxLivesWithOthersTextZero.Enabled = true;
                    } else {
                        textBoxLivesWithOthersTextZero.Enabled = false;
                        textBoxLivesWithOthersTextZero.Text = "";
                    }
                }
                if (sender == CheckBoxLivesWithOthersFive) {
                    if (CheckBoxLivesWithOthersFive.Value == Framework.choices.yes) {
                        textBoxLivesWithOthersTextFive.Enabled = true;
                    } else {
                        textBoxLivesWithOthersTextFive.Enabled = false;
                        textBoxLivesWithOthersTextFive.Text = "";
                    }
                }
                if (sender == CheckBoxLivesWithOthersPreSchool) {
                    if (CheckBoxLivesWithOthersPreSchool.Value == Framework.choices.yes) {
                        textBoxLivesWithOthersTextPreSchool.Enabled = true;
                    } else {
                        textBoxLivesWithOthersTextPreSchool.Enabled = false;
                        textBoxLivesWithOthersTextPreSchool.Text = "";
                    }
                }
                if (sender == CheckBoxLivesWithOthersPostSchool) {
                    if (CheckBoxLivesWithOthersPostSchool.Value == Framework.choices.yes) {
                        textBoxLivesWithOthersTextPostSchool.Enabled = true;
                    } else {
                        textBoxLivesWithOthersTextPostSchool.Enabled = false;
                        textBoxLivesWithOthersTextPostSchool.Text = "";
                    }
                }
            } finally {
                guiWatcher1.ContentChanged += new EventHandler(this.guiWatcher1_ContentChanged);
            }
        }
        /// <summary>
        /// The archived and not-archived boxes mirror each other. Setting the partner raises its
        /// CheckedChanged, which writes back a value the first box already has. Because CheckBox
        /// raises the event only on a real change, the exchange stops after one round.
        /// </summary>
        private void checkBoxArchived_CheckedChanged(object sender, EventArgs e) {
            checkBoxNotArchived.Checked = !checkBoxArchived.Checked;
        }
        private void checkBoxNotArchived_CheckedChanged(object sender, EventArgs e) {
            checkBoxArchived.Checked = !checkBoxNotArchived.Checked;
            // Active and passive can only be chosen while the record is not archived.
            if (((System.Windows.Forms.CheckBox)(sender)).Checked) {
                this.checkBoxPassive.Enabled = true;
                this.checkBoxActive.Enabled = true;
            } else {
                this.checkBoxPassive.Enabled = false;
                this.checkBoxActive.Enabled = false;
            }
        }
        /// <summary>
        /// Active and passive are kept as exact opposites in the same way.
        /// </summary>
        private void checkBoxActive_CheckedChanged(object sender, EventArgs e) {
            checkBoxPassive.Checked = !checkBoxActive.Checked;
        }
        private void checkBoxPassive_CheckedChanged(object sender, EventArgs e) {
            checkBoxActive.Checked = !checkBoxPassive.Checked;
        }
        /// <summary>
        /// Called from outside the control to hide features. Calling it again is harmless because
        /// RemoveTabPage skips pages that are already gone.
        /// </summary>
        internal void DisableTabPageAcadre() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageAcadre);
        }
        internal void DisableTabPageSchoolHealth() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageSchoolHealth);
        }
        internal void DisableTabPageADBBSchema() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageADBBSchema);
        }
        internal void DisableTabPagePUFSchema() {
            this.RemoveTabPage(this.tabControlChild, this.tabPagePUFSchema);
        }
        internal void DisableTabPageNBOSchema() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageNBOSchema);
        }
        internal void DisableTabPageMedComMessages() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageMedComMessages);
        }
        internal void DisableTabPageEdoc() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageEdoc);
        }
        internal void DisableTabPageBrainAndHeart() {
            this.RemoveTabPage(this.tabControlChild, this.tabPageBrainAndHeart);
        }
        /// <summary>
        /// A null page or one that is not in the control is ignored.
        /// </summary>
        private void RemoveTabPage(PrireRel.ObdeRa.Controls.TabControl tc, System.Windows.Forms.TabPage tp) {
            if ((tp != null) && (tc.TabPages.Contains(tp))) {
                // The position is restored, not the page. For example, if index 3 is selected and
                // the page at index 1 is removed, index 3 now shows the page that used to be at
                // index 4.
                int tabindex = tc.SelectedIndex;
                tc.TabPages.Remove(tp);
                tc.SelectedIndex = tabindex;
            }
        }
    }
}
