/*
 * Abstract base for system event records; each subclass fixes its event type once, and it is
 * read-only afterwards.
 */
namespace PrireRel.ObdeRa.Framework
{
  public abstract class SysEventRecord
  {
    private enumSysEventType _enumSysEventType;

    protected SysEventRecord(enumSysEventType type)
    {
      _enumSysEventType = type;
    }

    public enumSysEventType EnumSysEventType
    {
      get { return _enumSysEventType; }
    }
  }
}
