using System;
using System.Collections;
using System.Runtime.Serialization;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for Measurements.
	/// </summary>
	[Serializable]
	public class Measurements : Hashtable
	{
		bool _isUpdating = false;
		
		public Measurements() : base()	{}
		public Measurements(int capacity) : base(capacity) {}
		public Measurements(SerializationInfo info, StreamingContext context) : base(info, context) {}


		/// <summary>
		/// Listeners are not serialized. A deserialized table raises no events until handlers are
		/// attached again.
		/// </summary>
		[field: NonSerialized]
		public event MeasurementChangedEventHandler MeasurementChanged;

		/// <summary>
		/// Gets or sets the value associated with the specified key.
		/// </summary>
		/// <value></value>
		public override object this[object key]
		{
			get
			{
				return base[key];
			}
			set
			{
				// don't make method call unless we have to
				if (base[key] == value)
					return;
 
				base[key] = value;

				// Between BeginUpdate and EndUpdate values are stored without notification, and
				// nothing is raised afterwards for those writes.
				if (!_isUpdating)
					OnValueChanged(key, value);
			}
		}

		private void OnValueChanged(object key, object value)
		{
			if (MeasurementChanged != null)
			{
				MeasurementChangedEventArgs args = new MeasurementChangedEventArgs();
				// Keys must be strings; any other key type throws InvalidCastException here when a
				// listener is attached.
				args.key = (string)key;
				args.value = value;
				
				MeasurementChanged(this, args);
			}
		}


		public void BeginUpdate()
		{
			_isUpdating = true;
		}

		public void EndUpdate()
		{
			_isUpdating = false;
		}

		/// <summary>
		/// Clearing raises no MeasurementChanged event.
		/// </summary>
		public override void Clear()
		{
			System.Console.WriteLine("Clearing measurements hashtable");
			base.Clear ();

		}
	}

  	/// <summary>
	/// Represents Measurementchanged eventargs
	/// </summary>
	public class MeasurementChangedEventArgs : EventArgs
	{
		/// <summary>
		/// The key of the object that changed
		/// </summary>
		public string key;
		
		/// <summary>
		/// The value of the modified object
		/// </summary>
		public object value;

		public string ToothName 
		{ 
			get
			{
				// The tooth is the text before the first dot; for example "+6.3" gives "+6". A key
				// with no dot is returned whole.
				if (key == null)
					return null;
				if (key.IndexOf(".") > -1)
					return key.Substring(0,key.IndexOf("."));
				else 
					return key;
			}
		}
		
		
		public MeasurementChangedEventArgs() {}


	}

}
