/*
 * Patient form contract: a read-only PatientId and SetTab, which takes a PatientFormTabs value.
 */
namespace PrireRel.CybeTor.Framework
{
	public interface IFormPatient
	{
		int PatientId
		{
			get;
		}

		void SetTab(PatientFormTabs tabName);
	}
}
