/*
 * Builds the XML request that asks the server for an address import's status, using the job
 * returned by the import.
 */
using System.Xml;
using PrireRel.Data;

namespace PrireRel.ObdeRa.MedCom.DL
{
	public class MedComAddressCheckStateCommand : AbstractCommand
	{
        public XmlDocument Build(MedcomAddressImportCommandOutputDataObject dataObject)
		{
			return this.Build(dataObject, "ImportMedcomAddressStatus");
		}
	}
}
