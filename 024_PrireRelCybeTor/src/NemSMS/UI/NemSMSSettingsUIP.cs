/*
 * Edits message settings in one of two modes, chosen in startFunction: a relation's NemSMS and
 * digital post flags, or a patient's four message recipients. For a patient, four drop-down lists
 * offer an empty entry, the patient and each relation as "CPR  name", each preselected from the
 * stored CPR. OnOK writes the choices back into the object it was given, reduced to the CPR or
 * null, and reports through the completion callback whether any value changed.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.NemSMS.UI
{
    /// <summary>
    /// M1100, "Besked indstillinger": who gets the patient's messages. For a patient
    /// ("patientObject") the NemSMS recipient and up to three digital post recipients, chosen among
    /// the patient and the relations (NemSMSPatientUtils reads them); the caller gets "IsDirty" and
    /// saves the patient. For a relation ("familyMemberObject") whether it takes NemSMS and digital
    /// post; the relation's editor saves it.
    /// </summary>
    public class NemSMSSettingsUIP : ToolContextUIPBase
    {
        private UserControl ctrl;
        private PatientObject patient;
        /// <summary>
        /// When set, the screen is in relation mode and patient and recipients stay null; OnOK
        /// branches on this field to know which object to write.
        /// </summary>
        private FamilyMemberObject member;
        /// <summary>
        /// Four lists in a fixed order: NemSMS recipient, then first, second and third digital post
        /// recipient; OnOK reads chosen[0] to chosen[3] in this same order.
        /// </summary>
        private ComboBox[] recipients;
        private CheckBox hasNemSMS;
        private CheckBox hasDigitalPost;

        public NemSMSSettingsUIP()
        {
            FunctionID = "M1100";
            FunctionName = "Besked indstillinger";
        }

        public override bool QueryClose()
        {
            return true;
        }

        public override void Dispose()
        {
            base.Dispose(true);
        }

        public override void OnUIPActivated()
        {
        }

        public override void startFunction()
        {
            // Both modes need an argument, so the parameterless start is refused.
            throw new NotSupportedException("Besked indstillinger cannot be invoked without a patient or a relation");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            ctrl = new UserControl { Size = new Size(460, 150) };
            MainControl = ctrl;
            setWrappingContext(enumUIPContext.Tool);
            MenuItemApply.Enabled = false;
            // Cancel closes without writing anything to the patient or the relation.
            MenuItemCancel.Click += (sender, e) => Close();
            MenuItemEscapeKey = MenuItemCancel;
            MenuItemOK.Click += OnOK;

            // The relation is looked for first; if the key is absent or holds another type, the
            // screen falls through to patient mode, where "patientObject" is cast directly and so
            // must be present.
            member = args.Contains("familyMemberObject") ? args["familyMemberObject"] as FamilyMemberObject : null;
            if (member != null)
            {
                hasNemSMS = new CheckBox { Text = "NemSMS", Checked = member.HasNemSMS, Location = new Point(10, 10), AutoSize = true };
                hasDigitalPost = new CheckBox { Text = "Digital Post", Checked = member.HasDigitalPost, Location = new Point(10, 40), AutoSize = true };
                ctrl.Controls.AddRange(new Control[] { hasNemSMS, hasDigitalPost });
                return;
            }

            patient = (PatientObject)args["patientObject"];
            // Index 0 is the empty entry meaning no recipient and index 1 is the patient; the
            // relations follow in the order the data manager returns them.
            List<string> choices = new List<string> { "", patient.Cpr + "  " + patient.FullName };
            foreach (FamilyMemberObject relation in DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(patient.PatientId))
            {
                choices.Add(relation.GetFamilyMemberCpr() + "  " + relation.FullName);
            }
            string[] labels = { "NemSMS modtager", "Digital Post modtager", "Digital Post modtager 2", "Digital Post modtager 3" };
            string[] current = { patient.NotificationRecipient, patient.PrimaryDKALRecipient, patient.SecondaryDKALRecipient, patient.ThirdDKALRecipient };
            recipients = new ComboBox[labels.Length];
            for (int i = 0; i < labels.Length; i++)
            {
                ctrl.Controls.Add(new Label { Text = labels[i], Location = new Point(10, 13 + 30 * i), AutoSize = true });
                recipients[i] = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(170, 10 + 30 * i), Width = 270 };
                recipients[i].Items.AddRange(choices.ToArray());
                string cpr = current[i] ?? "";
                // A null or empty CPR selects the empty entry; otherwise the first entry starting
                // with the CPR is chosen, and a CPR not found (-1) falls back to 0, so a recipient
                // no longer among the relations shows as empty and is cleared if the user presses
                // OK.
                recipients[i].SelectedIndex = cpr.Length == 0 ? 0 : Math.Max(0, choices.FindIndex(c => c.StartsWith(cpr)));
                ctrl.Controls.Add(recipients[i]);
            }
        }

        private void OnOK(object sender, EventArgs e)
        {
            bool dirty;
            if (member != null)
            {
                // Compared before assigning, so dirty is true only when a box differs from the
                // stored flag.
                dirty = member.HasNemSMS != hasNemSMS.Checked || member.HasDigitalPost != hasDigitalPost.Checked;
                member.HasNemSMS = hasNemSMS.Checked;
                member.HasDigitalPost = hasDigitalPost.Checked;
            }
            else
            {
                // The text before the first space is the CPR ("" for the empty entry), and ""
                // becomes null so an unset list equals a recipient never set. Example: the empty
                // entry where NotificationRecipient is null adds nothing to dirty.
                string[] chosen = recipients.Select(r => (r.SelectedItem as string ?? "").Split(' ')[0]).Select(c => c.Length > 0 ? c : null).ToArray();
                dirty = chosen[0] != patient.NotificationRecipient || chosen[1] != patient.PrimaryDKALRecipient
                    || chosen[2] != patient.SecondaryDKALRecipient || chosen[3] != patient.ThirdDKALRecipient;
                patient.NotificationRecipient = chosen[0];
                patient.PrimaryDKALRecipient = chosen[1];
                patient.SecondaryDKALRecipient = chosen[2];
                patient.ThirdDKALRecipient = chosen[3];
            }
            // IsDirty is returned only when the caller asked for a callback; the object has
            // already been changed either way.
            if (IsCallbackRequired)
            {
                FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
                args.CompletionStatus = enumFunctionCompletionStatus.Successful;
                args.ReturnValues["IsDirty"] = dirty;
                OnFunctionCompletion(this, args);
            }
            Close();
        }
    }
}
