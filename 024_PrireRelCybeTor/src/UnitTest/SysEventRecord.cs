/*
 * Base for recorded system events. The event type is set once by the subclass constructor and is
 * only readable afterwards.
 */
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.UnitTest
{
    public abstract class SysEventRecord
    {
        protected SysEventRecord(enumSysEventType type)
        {
            _enumSysEventType = type;
        }

        private enumSysEventType _enumSysEventType;

        public enumSysEventType EnumSysEventType
        {
            get { return _enumSysEventType; }
        }
    }
}
