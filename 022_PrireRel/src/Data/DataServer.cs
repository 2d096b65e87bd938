/*
 * Add and Update hand back the passed object unchanged and Remove returns null for any key, with
 * no state or side effects.
 */
using System.ComponentModel;

using PrireRel.Data.ServerInterface;
using PrireRel.Data.XMLCommands;

using log4net;

namespace PrireRel.Data
{
	public class DataServer
	{
		public DataObject Add(ref DataObject DataObj)
		{
            return DataObj;
		}

		public DataObject Update(ref DataObject DataObj)
		{
			return DataObj;
		}

		public DataObject Remove(string Key)
		{
			return null;
		}

	}
}
