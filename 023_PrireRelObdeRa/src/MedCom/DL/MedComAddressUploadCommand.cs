/*
 * Builds the XML request that uploads address import data to the server.
 */
using System.Xml;
using PrireRel.Data;

namespace PrireRel.ObdeRa.MedCom.DL
{
	public class MedComAddressUploadCommand : AbstractCommand
	{
		public XmlDocument Build(MedComAddressUploadDataObject dataObject)
		{
			return this.Build(dataObject, "ImportMedcomAddress");
		}
	}
}
