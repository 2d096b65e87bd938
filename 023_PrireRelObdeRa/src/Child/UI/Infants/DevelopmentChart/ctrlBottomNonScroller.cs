using System;
namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
	public partial class ctrlBottomNonScroller : System.Windows.Forms.UserControl
	{

        public ctrlBottomNonScroller()
        {
            // Must run before the Click wiring below, because it creates the buttons; they are
            // null until then.
            InitializeComponent();

            // Eventhandlers for the buttons Save, Cancel
            this.buttonSave.Click += new EventHandler(this.buttonSave_Click);
            this.buttonCancel.Click += new EventHandler(this.buttonCancel_Click);
        }


        private void buttonSave_Click(object sender, EventArgs e)
        {
            // Save is null when nothing has subscribed, so raising it unchecked would throw a
            // NullReferenceException.
            if (Save != null)
            {
                Save();
            }
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            if (Cancel != null)
            {
                Cancel();
            }
        }

        /// <summary>
        /// Both buttons always share one enabled state; neither can be toggled alone.
        /// </summary>
        public void EnableSaveCancel(bool enabled)
        {
            buttonCancel.Enabled = enabled;
            buttonSave.Enabled = enabled;
        }
        #region Events
        /// <summary>
        /// The event handler delegate for both the Save and Cancel events.
        /// </summary>
        public delegate void VisitationEventHandler();

        /// <summary>
        /// The event is called when the operator hits the Save button.
        /// </summary>
        public event VisitationEventHandler Save;

        /// <summary>
        /// The event is called when the operator hits the Cancel button.
        /// </summary>
        public event VisitationEventHandler Cancel;
        #endregion
    }
}
