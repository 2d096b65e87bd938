using PrireRel.Data;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Clinic.DL
{
	/// <summary>
	/// This class is used to get access to the data source (Database) for 
    /// a Clinic instance.
	/// </summary>
	public class ClinicDataManager : ClinicManager
	{
        /// <summary>
        /// Clinic records from this manager are created as this namespace's ClinicObject, which
        /// carries HasDigitalPost.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new ClinicObject();
        }
    }
}
