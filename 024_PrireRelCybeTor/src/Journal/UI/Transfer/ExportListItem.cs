/*
 * Holds one row of the export list: patient, CPR, first and last name, export status and an extra
 * value. All values sit in one dictionary keyed by a private enum. Each setter adds or replaces
 * its entry. Reading a property that was never set throws KeyNotFoundException, because the
 * dictionary indexer is used rather than a lookup with a default.
 */
using System.Collections.Generic;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	internal class ExportListItem
	{
		// Enums
		private enum Properties
		{
			Cpr,
			FirstName,
			LastName,
			Status,
			PatientObject,
			Additional
		}

		// Fields
		private Dictionary<Properties, object> properties = new Dictionary<Properties, object>();

		// Proporties
		public PatientObject PatientObject
		{
			get { return (PatientObject) properties[Properties.PatientObject]; }
			set { properties[Properties.PatientObject] = value; }
		}

		public string CPR
		{
			get { return (string) properties[Properties.Cpr]; }
			set { properties[Properties.Cpr] = value; }
		}

		public string FirstName
		{
			get { return (string) properties[Properties.FirstName]; }
			set { properties[Properties.FirstName] = value; }
		}

		public string LastName
		{
			get { return (string) properties[Properties.LastName]; }
			set { properties[Properties.LastName] = value; }
		}

		public ExportListStatus Status
		{
			get { return (ExportListStatus) properties[Properties.Status]; }
			set { properties[Properties.Status] = value; }
		}

		public object Additional
		{
			get { return properties[Properties.Additional]; }
			set { properties[Properties.Additional] = value; }
		}
	}
}
