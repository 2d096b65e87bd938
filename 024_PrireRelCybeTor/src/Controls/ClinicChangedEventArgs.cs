using System;
using PrireRel.CybeTor.Clinic.DL;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Arguments of ClinicSelector.ClinicChanged: the clinic now chosen, or null.
	/// </summary>
	public class ClinicChangedEventArgs : EventArgs
	{
		public ClinicChangedEventArgs(ClinicObject clinic)
		{
			this.Clinic = clinic;
		}

		public ClinicObject Clinic { get; private set; }
	}
}
