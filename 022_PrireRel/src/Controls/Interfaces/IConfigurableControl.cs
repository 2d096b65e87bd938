/*
 * A control whose settings are loaded and saved under its ConfigName.
 */
namespace PrireRel.Controls.Interfaces
{
    public interface IConfigurableControl
    {
        string ConfigName { get; set; }

        void LoadConfiguration();

        void SaveConfiguration();
    }
}
