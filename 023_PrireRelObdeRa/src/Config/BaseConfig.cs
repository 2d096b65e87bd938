/*
 * Base for configuration classes: each supplies an ID and a name, listeners subscribe to a
 * parameterless change event that is raised on demand, and colors are stored as "R,G,B" text and
 * rebuilt from it. ConfigurationWrapper carries an untyped array of configurations under an XML
 * root element.
 */
using System.Drawing;
using System.Xml.Serialization;

namespace PrireRel.ObdeRa.Config
{

	public abstract class BaseConfig
	{
		public abstract string FunctionID { get; }
		public abstract string FunctionName { get; }

		public delegate void ConfigChangedDelegate();
		public event ConfigChangedDelegate ConfigChangedEvent;

		/// <summary>
		/// Sender en event til alle subscribers af ConfigChangedEvent, med denne klasses instance som input
		/// </summary>
		public void FireConfigChangedEvent()
		{
			if (ConfigChangedEvent != null)
				ConfigChangedEvent();
		}

		protected string SerializeColor(Color c)
		{
			return c.R.ToString() + "," + c.G.ToString() + "," + c.B.ToString();
		}

		protected Color DeSerializeColor(string color)
		{
			string[] data = color.Split(",".ToCharArray());
			// Alpha is not stored, so "255,0,0" comes back as opaque red, and text with fewer than
			// three parts throws.
			return Color.FromArgb(int.Parse(data[0]), int.Parse(data[1]), int.Parse(data[2]));
		}
	}

	[XmlRoot("ClientConfiguration", IsNullable = false)]
	public class ConfigurationWrapper
	{
		public ConfigurationWrapper()
		{
		}

		private object[] _configurations;

		public object[] Configurations
		{
			get
			{
				return _configurations;
			}
			set
			{
				_configurations = value;
			}
		}
	}
}
