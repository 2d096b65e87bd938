/*
 * Holds the deleted and implant flags of one tooth position, keyed by its location string. Each
 * assignment to either flag raises ValuesChanged, which the owning data set turns into its dirty
 * state.
 */
using System;
using log4net;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
    // This class holds the state of a single tooth, e.g. tooth "21"
	[Serializable]
	public class ToothObject : IPocheDataObject
	{
		private string _location;
		private bool _isDeleted;
		private bool _isImplant;

		public ToothObject(string location)
		{
			Location = location;
		}
        
        public string Location
        {
            get { return _location; }
            set { _location = value; }
        }

		public bool IsDeleted
        {
            get { return _isDeleted; }
            // The event fires on every assignment, even when the value does not change.
            set { _isDeleted = value; OnValueChanged();}
        }

		public bool IsImplant
	    {
	        get { return _isImplant; }
	        set { _isImplant = value; OnValueChanged(); }
	    }

        #region IPocheDataObject Members
        /// <summary>
        /// The copy goes through the public setters, so the destination raises ValuesChanged twice.
        /// A destination that is not a ToothObject is ignored.
        /// </summary>
        public void CopyTo(object dest)
        {	
            var dest1 = dest as ToothObject;
            if (dest1 == null) return;
            dest1.Location = Location;
            dest1.IsDeleted = IsDeleted;
            dest1.IsImplant = IsImplant;
        }

		public string GetHashKey()
		{
			return Location;
		}
		#endregion
       

        // does not have to be serialized
       [field: NonSerialized] public event EventHandler ValuesChanged = null;

        private void OnValueChanged()
        {
            ValuesChanged?.Invoke(this, null);
        }
        
	}
}
