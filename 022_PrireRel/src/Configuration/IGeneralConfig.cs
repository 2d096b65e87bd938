/*
 * General client settings: the config folder, a default clinic id that may be null, the form
 * caption, and read-only network icons.
 */
namespace PrireRel.Configuration
{
    using System;
    using System.Drawing;
    using System.IO.IsolatedStorage;

    public interface IGeneralConfig
    {
        string ConfigFolder { get; set; }

        Nullable<int> DefaultClinicId { get; set; }

        string FormText { get; set; }

        Icon NetworkOnIcon { get; }
        Icon NetworkOffIcon { get; }

    }
}
