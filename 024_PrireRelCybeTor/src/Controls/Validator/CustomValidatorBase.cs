/*
 * Gives custom validators a default that always passes: IsValid clears the message and returns
 * true, and OnStatusChanged passes its sender and arguments on to ValidStateChanged subscribers.
 * The control passed to the constructor is not stored.
 */
using System;
using PrireRel.CybeTor.Framework;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls.Validator
{
    public class CustomValidatorBase : ICustomValidator
    {
        public event EventHandler ValidStateChanged;

        public CustomValidatorBase(Control control) {
        }

        public void OnStatusChanged(object sender, EventArgs e) {
            if (ValidStateChanged != null) {
                ValidStateChanged.Invoke(sender,e);
            }
        }

        public virtual bool IsValid(ref string message) {
            message = "";
            return true;
        }
    }
}
