/*
 * Carries a target layer type and a hashtable of action values. The parameterless constructor
 * starts with LayerType.Unassigned and an empty table. The other constructor chains to it before
 * it sets the target, so ActionData is non-null unless a caller replaces it.
 */
using System;
using System.Collections;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public class ActionEventArgs : EventArgs
    {
        LayerType _target;
        Hashtable _actionData;

        public ActionEventArgs(LayerType target) : this()
        {
            _target = target;
        }

        public ActionEventArgs()
        {
            _target = LayerType.Unassigned;                        
            _actionData = new Hashtable();
        }

        public LayerType Target
        {
            get
            {
                return _target;
            }
        }

        public Hashtable ActionData
        {
            get
            {
                return _actionData;
            }
            set
            {
                _actionData = value;
            }
        }
    }
}
