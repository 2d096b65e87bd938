/*
 * Sends one clinic's dentist relations to the server as a single XML request and then clears the
 * manager's cache.
 */
using System;
using static PrireRel.Data.Statics;
using System.Xml;
using PrireRel.General;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.Dentist.DL
{
    /// <summary>
    /// Responsible for persistant data operations
    /// on the DentistObject.
    /// </summary>
    public class DentistDataManager : DentistManager
    {
        #region Properties
        /// <summary>
        /// Makes the base manager build this namespace's DentistObject for each record it creates.
        /// </summary>
        protected override PrireRel.Data.DataObject GetNewDataObject()
        {
            return new DentistObject();
        }
        #endregion




        #region HoldingDentist
		public void SaveDentistClinicRelation(DentistClinicRelationHolder dcrh) {
            log.Debug("SaveDentistClinicRelation");
            // An empty holder sends nothing and leaves the cache as it is. A null holder or item
            // list throws here.
            if (dcrh.DentistClinicRelationItems.Count == 0)
            {
                log.Debug("aborted, nothing to save");
                return;
            }
			//<dentistClinicRelation>< clinicId >10</ clinicId >< type > 0 </ type >< dentistId > 206 </ dentistId ></ dentistClinicRelation >
			XmlDocument req = TMCRequestManager.GetXMLRequestTemplate();
            req.GetElementsByTagName("command").Item(0).InnerText = "SaveDentistClinicRelation";
            XmlNode body = req.GetElementsByTagName("body").Item(0).AppendChild(req.CreateElement("dentistClinicRelation"));
			XmlElement clinicId = req.CreateElement("clinicId");
			clinicId.InnerText = dcrh.ClinicId.ToString();
			body.AppendChild(clinicId);
			XmlElement type = req.CreateElement("type");
			XmlElement dentistId = req.CreateElement("dentistId");
			foreach (DentistClinicRelationItem dcri in dcrh.DentistClinicRelationItems)
			{
				// A separator goes before every item but the first, tested on dentistId's text, so
				// the two lists stay aligned by position. For example, items (type 0, dentist 206)
				// and (type 1, dentist 207) give type "0;1" and dentistId "206;207".
				if (dentistId.InnerText.Length > 0)
				{
					type.InnerText += ";";
					dentistId.InnerText += ";";
				}
				type.InnerText += dcri.Type.ToString();
				dentistId.InnerText += dcri.DentistId.ToString();
			}
			body.AppendChild(type);
			body.AppendChild(dentistId);

			// send it
			TMCRequest.DoRequest(req);
            log.Debug("SaveDentistClinicRelation DONE!");
			// Reached only after DoRequest returns, so if the request throws, the cache is not
			// cleared.
			ClearCache();
		}
		#endregion

        /// <summary>
        /// An instance field, so each manager gets its own reference; the logger is named after
        /// DentistDataManager.
        /// </summary>
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
