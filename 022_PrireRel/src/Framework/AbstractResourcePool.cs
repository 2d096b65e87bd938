/*
 * Default resource lookup in which GetString hands back the requested id unchanged.
 */
namespace PrireRel.Framework
{
    public class AbstractResourcePool
    {
        public virtual string GetString(string Id)
        {
            return Id;
        }
    }
}
