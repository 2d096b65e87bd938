/*
 * Holds one tooth's key and two boolean marks, left and right, and raises ValuesChanged when
 * either mark is set so that listeners can redraw. CopyTo pushes all three values into another
 * BridgeObject, and GetHashKey gives the tooth string as the key. The event's backing field is
 * excluded from serialization, so subscribers are not written out with the object.
 */
using System;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for BridgeObject.
	/// </summary>
	[Serializable()]
	public class BridgeObject : IPocheDataObject
	{
		private string _tooth;
		private bool _isLeftMarked;
		private bool _isRightMarked;

        #region Constructor
        /// <summary>
        /// Both marks are set through their setters. No handler can be attached yet, so the event
        /// raised inside the setters finds no subscribers and does nothing.
        /// </summary>
        public BridgeObject(string tooth)
        {
            Tooth = tooth;            
            IsLeftMarked = false;
            IsRightMarked = false;
        }
        #endregion

        #region Properties
        /// <summary>
        /// Tooth
        /// </summary>
        public string Tooth
        {
            get
            {
                return _tooth;
            }
            set
            {
                _tooth = value;
            }
        }

        /// <summary>
        /// IsLeftMarked
        /// </summary>
        public bool IsLeftMarked
        {
            get
            {
                return _isLeftMarked;
            }
            set
            {
                // The event is raised on every assignment, even when the new value equals the old
                // one, because there is no comparison.
                _isLeftMarked = value;
                OnValueChanged();
            }
        }

        /// <summary>
        /// IsRightMarked
        /// </summary>
        public bool IsRightMarked
        {
            get
            {
                return _isRightMarked;
            }
            set
            {
                _isRightMarked = value;
                OnValueChanged();
            }
        } 
        #endregion

        #region IPocheDataObject implementation
        public void CopyTo(object dest)
        {
            // The as cast yields null for a destination of another type or for null, so such calls
            // return without doing anything.
            BridgeObject d = dest as BridgeObject;
            if (d != null)
            {
                d.IsLeftMarked = IsLeftMarked;
                d.IsRightMarked = IsRightMarked;
                d.Tooth = Tooth;                
            }
        }

        public string GetHashKey()
        {
            return Tooth;
        }
        #endregion

        #region ValueChanged implementation
        [field: NonSerialized]
        public event EventHandler ValuesChanged;
        private void OnValueChanged()
        {
            if (ValuesChanged != null)
            {
                ValuesChanged(this, null);
            }
        } 
        #endregion
    }
}
