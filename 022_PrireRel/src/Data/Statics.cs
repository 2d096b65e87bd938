using System;
using System.Collections.Generic;

namespace PrireRel.Data
{
    /// <summary>
    /// Shared objects of the data layer: the request that talks to the server, the manager that
    /// hands out request templates, and every data manager by its type.
    /// </summary>
    public static class Statics
    {
        public static XMLRequest TMCRequest { get; set; }

        public static AbstractRequestManager TMCRequestManager { get; set; }

        public static Dictionary<Type, DataManagerBase> TMCDataManagers { get; } = new Dictionary<Type, DataManagerBase>();
    }
}
