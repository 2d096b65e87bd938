/*
 * Criteria type for zip searches, identical to ZipObject apart from its own empty constructor.
 */
using PrireRel.Data;
using PrireRel.Configuration;
using dio=System.IO;
using ICSharpCode.SharpZipLib.Zip;
using Microsoft.VisualBasic;

namespace PrireRel.General
{
	public class ZipCriteria : ZipObject
	{
		public ZipCriteria(){}
	}
}
