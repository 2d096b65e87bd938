using System;
using System.Windows.Forms;

namespace PrireRel.Framework
{
    /// <summary>
    /// Window helpers.
    /// </summary>
    public static class Extensions
    {
        /// <summary>
        /// Shows the form without blocking the message loop while its parent form is locked
        /// (disabled); when the form closes, the parent is unlocked and the callback runs.
        /// </summary>
        public static void ShowWithParentFormLock(this Form form, Form parentForm, Action closed)
        {
            if (parentForm != null)
            {
                parentForm.Enabled = false;
            }
            form.FormClosed += delegate
            {
                if (parentForm != null)
                {
                    parentForm.Enabled = true;
                    parentForm.Activate();
                }
                closed();
            };
            form.Show(parentForm);
        }
    }
}
