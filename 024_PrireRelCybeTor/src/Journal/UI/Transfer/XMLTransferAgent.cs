/*
 * Per-patient transfer outcomes. Export items are Ok or blocked by a clinician without an
 * authorization id; import items name a missing record or a caught exception.
 */
using System.Runtime.Remoting;
using System.Runtime.Serialization.Formatters.Soap;
using System.Runtime.Serialization.Formatters;
using System.Runtime.Serialization.Formatters.Binary;


using System.Windows.Forms;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	internal enum ExportListStatus
	{
		Ok = 0,
		DentistMissingAuthorization = 1
	}

	internal enum ImportListStatus
	{
		Ok = 0,
		PatientMissing = 1,
		DentistMissing = 2,
		SKSMissing = 3,
		ExceptionCaught = 4
	}
}
