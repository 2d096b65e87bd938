/*
 * Base type for configuration sections that ConfigFactory keys by FunctionID and serializes.
 * Subclasses supply the ID and a display name, and listeners subscribe to a change event that
 * saving raises.
 */
using System;
using System.Drawing;
using PrireRel.Configuration;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Config
{
    /// <summary>
    /// Summary description for BaseConfig.
    /// </summary>
    [System.Xml.Serialization.XmlInclude(typeof(BookingConfig))]
    public abstract class BaseConfig
    {
        #region Event
        public event ConfigChangedDelegate ConfigChangedEvent;

        public void FireConfigChangedEvent()
        {
            ConfigChangedEvent?.Invoke();
        }
        #endregion

        /// <summary>
        /// Writes RGB only and drops alpha, so a color of 255,128,0 becomes "255,128,0".
        /// </summary>
        protected string SerializeColor(Color c)
        {
            return c.R + "," + c.G + "," + c.B;
        }

        protected Color DeSerializeColor(string color)
        {
            var colors = color.Split(",".ToCharArray());
            // Expects the R,G,B text written by SerializeColor. int.Parse throws on non-numeric
            // parts, fewer than three parts throws on indexing, and alpha comes back as 255.
            return Color.FromArgb(int.Parse(colors[0]), int.Parse(colors[1]), int.Parse(colors[2]));
        }

        #region Event delegate
        public delegate void ConfigChangedDelegate();
        #endregion

        #region Abstract Properties

        public abstract string FunctionID { get; }

        public abstract string FunctionName { get; }
        #endregion
    }
}
