/*
 * Lists calendar resources, either all of them as a DataList or only those under a parent id.
 */
namespace PrireRel.Calendar.Interfaces
{
    using System.Collections.Generic;

    using PrireRel.Data;

    public interface ICalendarResourceProvider
    {
        DataList GetCalendarResources();

        IEnumerable<ICalendarResource> GetCalendarResourcesByParentId(int id);
    }
}
