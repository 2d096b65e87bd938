using System;
using System.Collections;
using System.Xml;
using System.Windows.Forms;

using PrireRel.General;
using static PrireRel.Framework.Statics;
using PrireRel.Configuration;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Config
{
	/// <summary>
	/// This class holds settings that are user specific
	/// </summary>
	public class UserConfiguration : IListViewConfigProvider
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);


		/// <summary>
		/// Saved layout of one column: its display position, its header text (used as the key) and
		/// its width.
		/// </summary>
		private class ColumnHeaderConfigElement
		{
			internal int pos;
			internal string text;
			internal int width;
		}

		/// <summary>
		/// Maps a config name to a Hashtable of ColumnHeaderConfigElement keyed by column text.
		/// </summary>
		private Hashtable configs = new Hashtable();

		public UserConfiguration()
		{
			
		}
		//
		//Implementation of IListViewConfigProvider
		//
		public ColumnHeader[] GetColumns(string ConfigName, ColumnHeader[] PossibleColumns)
		{
			if (ConfigName == "")
			{
				log.Debug("##WARNING TRYING TO LOAD COLUMNS WITH NO CONFIGNAME, ABORTING!");
				return PossibleColumns;
			}

			log.Debug("Loading columns from memory... - configname = " + ConfigName);
			if (configs.Contains(ConfigName))
			{
				//load existing columns for this name
				Hashtable hs = (Hashtable)configs[ConfigName];

				// Sized by the stored column count, so PossibleColumns may hold extra columns that
				// get dropped. A stored pos outside this size throws.
				ColumnHeader[] headers = new ColumnHeader[hs.Count];

				// Widths are applied to the caller's ColumnHeader objects directly, even when the
				// layout is later rejected.
				foreach (ColumnHeader col in PossibleColumns)
				{
					if (hs.ContainsKey(col.Text))
					{
						ColumnHeaderConfigElement e = (ColumnHeaderConfigElement)hs[col.Text];

						col.Width = e.width;
						headers[e.pos] = col;
					}
				}
				// Check that all config members was found
				for (int i = 0; i <= headers.Length - 1; i++)
				{
					if (headers[i] == null)
					{
						log.WarnFormat("Bad config {0}, null values in columnheaders.", ConfigName);
						return PossibleColumns;
					}
				}
				return headers;
			}
			return null;
		}

		/// <summary>
		/// Positions follow the array order. Two columns with the same text make Hashtable.Add
		/// throw.
		/// </summary>
		public void SetColumns(string ConfigName, ColumnHeader[] Columns)
		{
			if (ConfigName == "")
			{
				log.Debug("##WARNING TRYING TO SAVE COLUMNS WITH NO CONFIGNAME, ABORTING!");
				return;
			}


			log.Debug("Saving columns in memory... - configname = " + ConfigName);
			Hashtable hs = new Hashtable();

			int i = 0;
			foreach (ColumnHeader col in Columns)
			{
				ColumnHeaderConfigElement e = new ColumnHeaderConfigElement();
				e.pos = i;
				e.text = col.Text;
				e.width = col.Width;
				hs.Add(e.text, e);
				i++;
			}

			//save header for this name
			configs[ConfigName] = hs;
		}

		/// <summary>
		/// Element order follows Hashtable order, so readers must go by the pos attribute, not the
		/// element order.
		/// </summary>
		internal string getConfigString()
		{
			XmlDocument doc = new XmlDocument();
			XmlElement root = doc.CreateElement("tsrecordconfig");
			doc.AppendChild(root);

			//Add listviewconfigs
			XmlElement configElement = doc.CreateElement("listViewConfigCollection");
			root.AppendChild(configElement);

			foreach (string key in configs.Keys)
			{
				//We have the key
				XmlElement tempConfig = doc.CreateElement("listViewConfig");
				tempConfig.SetAttribute("name", key);
				configElement.AppendChild(tempConfig);

				foreach (ColumnHeaderConfigElement element in ((Hashtable)configs[key]).Values)
				{
					//stuff the element with data, and add it
					XmlElement e = doc.CreateElement("column");
					e.SetAttribute("pos", element.pos.ToString());
					e.SetAttribute("text", element.text);
					e.SetAttribute("width", element.width.ToString());
					tempConfig.AppendChild(e);
				}
			}
			return doc.InnerXml;
		}

		/// <summary>
		/// Deserializes the configuration string into the configs-container
		/// </summary>
		/// <param name="config"></param>
		internal void setFromConfigString(string config)
		{
			// Clears before parsing, so malformed XML leaves no layouts at all rather than a
			// partial set.
			configs.Clear();
			//Create the doc and load it
			XmlDocument doc = new XmlDocument();
			doc.LoadXml(config);

			//select the configs-element
			XmlNode configElement = doc.SelectSingleNode("/tsrecordconfig/listViewConfigCollection");

			if (configElement == null)
			{
				return;
			}
			//Loop all listviewconfig-elements
			foreach (XmlElement e in configElement.ChildNodes)
			{
				string name = e.GetAttribute("name");
				Hashtable hs = new Hashtable();
				//Loop the columns
				foreach (XmlElement c in e.ChildNodes)
				{
					ColumnHeaderConfigElement col = new ColumnHeaderConfigElement();
					col.pos = int.Parse(c.GetAttribute("pos"));
					col.text = c.GetAttribute("text");
					col.width = int.Parse(c.GetAttribute("width"));
					hs.Add(col.text, col);
				}

				//add it to the set
				configs.Add(name, hs);
			}
		}

		/// <summary>
		/// Stores the data to the server
		/// </summary>
		public void save()
		{
			log.Info("Saving user configuration");
			UserConfigurationManager ucm = new UserConfigurationManager();
			// Errors are logged without their exception and then swallowed, so the caller cannot
			// tell whether the save worked.
			try
			{
				ucm.SetUserConfiguration(TMCUser.UserId, this.getConfigString());
				log.Info("User configuration stored");
			}
			catch (Exception)
			{
				log.Error("Error storing user configuration");
			}
		}

		/// <summary>
		/// Loads the config after the user has been logged in.
		/// </summary>
		public void load()
		{
			UserConfigurationManager ucm = new UserConfigurationManager();
			//hent fra serveren
			try
			{
				string cfg = ucm.GetUserConfiguration(TMCUser.UserId);
				if (string.IsNullOrEmpty(cfg))
					return;

				this.setFromConfigString(cfg);
			}
			catch (Exception)
			{
				//bruger skal kunne logge ind selvom serveren giver en fejl kvitter mht systemkonfiguration.
			}
		}
	}
}
