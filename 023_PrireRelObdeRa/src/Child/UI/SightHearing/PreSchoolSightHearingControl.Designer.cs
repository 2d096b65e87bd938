namespace PrireRel.ObdeRa.Child.UI.SightHearing {
    using System;
    using System.Collections.Generic;
    using System.Windows.Forms;
    using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
    using PrireRel.ObdeRa.Controls;
    using NullableTypes;

    public partial class PreSchoolSightHearingControl : UserControl {
        private void checkBoxHearingProblems_CheckedChanged(object sender, EventArgs e) {
            if (!checkBoxHearingProblemsMother.Checked && !checkBoxHearingProblemsFather.Checked && !checkBoxHearingProblemsSiblings.Checked) {
                textBoxHearingProblemsComments.Enabled = false;
                textBoxHearingProblemsComments.Text = null;
            } else {
                textBoxHearingProblemsComments.Enabled = true;
            }
        }

        protected virtual void OnCreateAudioConsoleMeasurement(EventArgs e) {
            CreateAudioConsoleMeasurement?.Invoke(this, e);
        }
        protected virtual void OnShowAudioConsoleMeasurements(DisplayAudioConsoleMeasurementEventArgs e) {
            ShowAudioConsoleMeasurements?.Invoke(this, e);
        }

        #region Event-handlers
        private void buttonAudioConsole_Click(object sender, EventArgs e) {
            foreach (ctrlPreSchoolHearingEntry pshe in this.controlHolderHearingEntries.RepeatedControls) {
                if (pshe.checkBoxSelect.Checked && !IsValid(pshe)) {
                    MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke vises.");
                    return;
                }
            }
            
            var values = new List<PreSchoolHearingEntry>();
            foreach (var repeatedControl in this.controlHolderHearingEntries.RepeatedControls) {
                var c = (ctrlPreSchoolHearingEntry)repeatedControl;
                if (c.checkBoxSelect.Checked) {
                    var value = CreatePreSchoolHearingEntry(c);
                    if (value != null) {
                        values.Add(value);
                    }
                }
            }
            if (values.Count > 0) {
                values.Reverse();
                OnShowAudioConsoleMeasurements(new DisplayAudioConsoleMeasurementEventArgs(values.ToArray()));
            } else {
                OnCreateAudioConsoleMeasurement(EventArgs.Empty);
            }
        }
        #endregion

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
