/*
 * Registers each constructed manager in a shared static table under its runtime type, and gives
 * derived managers a data timeout in milliseconds and a binary-protocol flag.
 */
using log4net;

namespace PrireRel.Data
{
    public abstract class DataManagerBase
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private bool useBinaryProtocol = true;
        
        public DataManagerBase()
        {
            // Registration runs before any derived constructor body, keyed by the most derived
            // type.
            Statics.TMCDataManagers[GetType()] = this;
        }

        public abstract void ClearCache();

        public virtual int GetTimeOutValue()
        {
            // With no server configuration the timeout is 0; a DataTimeout of 30 gives 30000.
            if (Configuration.Statics.TMCServerConfig == null)
                return 0;
            else
                return Configuration.Statics.TMCServerConfig.DataTimeout * 1000;
        }

        public abstract int Count { get; }

        public bool UseBinaryProtocol
        {
            get
            {
                return useBinaryProtocol;
            }

            set
            {
                useBinaryProtocol = value;
            }
        }
    }
}
