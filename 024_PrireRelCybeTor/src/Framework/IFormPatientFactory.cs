/*
 * Creates an IFormPatient for a given PatientObject through GetNewInstance.
 */
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Framework
{
	public interface IFormPatientFactory
	{
		IFormPatient GetNewInstance(PatientObject patientObject);
	}
}
