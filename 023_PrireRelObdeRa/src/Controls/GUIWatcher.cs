/*
 * Extends the base watcher so that more kinds of custom controls report edits to its
 * OnContentChanged handler. SetNotifyOnChange always runs the base handling first. It then updates
 * the flag of a control already recorded in ctrls. Otherwise it tries a fixed list of types in
 * order, hooks the change event of the first match and records the control with its flag.
 * CanExtend accepts the same custom types and leaves every other object to the base rule, so the
 * watcher's property is offered on exactly the controls this class can hook, plus whatever the
 * base accepts.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.Framework;
using PrireRel.ObdeRa.Child.UI.HealthChart;

namespace PrireRel.ObdeRa.Controls
{
    public class GUIWatcher : PrireRel.Controls.GUIWatcher
    {
        public GUIWatcher(IContainer container)
            : base(container)
        {
        }

        public GUIWatcher()
        {
        }

        public override void SetNotifyOnChange(Control control, bool value)
        {
            // The base handling runs for every control, whichever branch below is taken
            // afterwards.
            base.SetNotifyOnChange(control, value);

            // A control already recorded keeps the subscription it has and only gets the new flag.
            // Without this check, a second call would attach OnContentChanged again, and each edit
            // would then raise it twice.
            if (ctrls.ContainsKey(control))
            {
                ctrls[control] = value;
                return;
            }

            // The checks are tried in a fixed order, and each matching branch returns after one
            // subscription. A control assignable to several of these types is therefore hooked
            // only by the first one, which here is Choice.
            if (typeof(Choice).IsAssignableFrom(control.GetType()))
            {
                ((Choice)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Controls.CheckBoxYesNo).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Controls.CheckBoxYesNo)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            // RichTextBox is watched through its TextChanged event, so every keystroke counts as a
            // change. The custom types are watched through their ValueChanged events instead.
            if (typeof(RichTextBox).IsAssignableFrom(control.GetType()))
            {
                ((RichTextBox)control).TextChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            // GenericListSelector reports its edits through DestinationChanged, not through a
            // value event.
            if (typeof(GenericListSelector).IsAssignableFrom(control.GetType()))
            {
                ((GenericListSelector)control).DestinationChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Controls.YesNoDescription).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Controls.YesNoDescription)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Controls.SchemaQuestions).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Controls.SchemaQuestions)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            if (typeof(PrireRel.ObdeRa.Child.UI.ADBBSchema.ADBBSchemaQuestion).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Child.UI.ADBBSchema.ADBBSchemaQuestion)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }
            if (typeof(PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }

            // A control that matches none of the types is neither subscribed nor added to ctrls
            // here. Only the base handling applies to it.
            if (typeof(PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion).IsAssignableFrom(control.GetType()))
            {
                ((PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion)control).ValueChanged += new EventHandler(OnContentChanged);
                ctrls.Add(control, value);
                return;
            }
        }

        /// <summary>
        /// The checks are independent "is" tests, so their order does not matter here. RichTextBox
        /// is not in this list, so whether it is accepted depends on base.CanExtend.
        /// </summary>
        public override bool CanExtend(object extendee)
        {
            if (extendee is PrireRel.ObdeRa.Controls.CheckBoxYesNo)
                return true;

            if (extendee is PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow)
                return true;

            if (extendee is GenericListSelector)
                return true;

            if (extendee is Choice)
                return true;

            if (extendee is PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip)
                return true;

            if (extendee is PrireRel.ObdeRa.Controls.YesNoDescription)
                return true;

            if (extendee is PrireRel.ObdeRa.Controls.SchemaQuestions)
                return true;

            if (extendee is PrireRel.ObdeRa.Child.UI.ADBBSchema.ADBBSchemaQuestion)
                return true;

            if (extendee is PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion)
                return true;

            if (extendee is PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion)
                return true;

            return base.CanExtend(extendee);
        }
    }
}
