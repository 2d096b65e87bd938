/*
 * Exposes help objects and raises HelpObjectsChanged when that collection changes.
 */
namespace PrireRel.Framework
{
    using System;
    using System.Collections.Generic;


    public interface IHelpObjectDataSource
    {
        IEnumerable<HelpObject> HelpObjects { get; }

        event EventHandler HelpObjectsChanged;
    }
}
