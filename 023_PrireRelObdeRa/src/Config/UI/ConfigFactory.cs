/*
 * Keeps one process-wide table of BaseConfig objects keyed by FunctionID and saves it as XML. A
 * constructor first scans for BaseConfig implementations to fill the table with fresh instances.
 * It then either loads the file over them or writes a new file from them. The file name and the
 * table are static, so every instance and every static call share them, and the last file name
 * given wins. Loading and saving both build the XmlSerializer from the runtime types of the
 * scanned configs, so a scan must come before either.
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.Xml;
using log4net;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Config.UI
{
	public class ConfigFactory
	{
		/// <summary>
		/// Maps FunctionID to its BaseConfig and is replaced whole by each scan; it is null until a
		/// constructor has run, so the static members need one constructor call first.
		/// </summary>
		private static Hashtable 
			_configurations;
		/// <summary>
		/// Target of load and save; while it is null, save writes nothing.
		/// </summary>
		private static String 
			_filename = null;
		private static ILog 
			log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
	
		public ConfigFactory() : base()
		{
			// Sets no file name, so the table holds only scanned defaults unless an earlier
			// instance set one.
			scan();
		}

		public ConfigFactory(string filename)
		{
			// Set before loading because load and save read this static field rather than taking a
			// parameter.
			_filename = filename;
			scan();
			if (System.IO.File.Exists(filename))
			{
				log.Info("Config file found, loading existing configuration");
				load();
			} 
			else
			{
				CreateDefaultConfig();
			}
		}

		public ConfigFactory(string filename, string probingPath)
		{
			_filename = filename;
			// A null probing path falls back to the executable's directory.
			if (probingPath == null) 
			{
				scan();
			}
			else
			{
				scan(probingPath);
			}
			if (System.IO.File.Exists(filename)) 
			{
				log.Info("Config file found, loading existing configuration");
				load();
			} 
			else 
			{
				CreateDefaultConfig();
			}
		}

		private void CreateDefaultConfig()
		{
			log.Info("Config file not found, writing a new one if nessesary with default values");
			MessageBox.Show("Konfigurations fil ikke fundet, skriver en ny med standard værdier.");
			// Writes the scanned instances, which still hold their constructed values, as the new
			// file.
			ConfigFactory.save();
		}

		/// <summary>
		/// Scans the directory of the executable for configurations
		/// </summary>
		public void scan() 
		{
			// Cuts at the last backslash, so C:\app\client.exe gives C:\app.
			string path = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\\"));
			scan(path);
		}

		/// <summary>
		/// Scans the given directory for configurations
		/// </summary>
		/// <param name="probingPath"></param>
		public void scan(string probingPath)
		{
			Object[] objs = ClassLoader.LoadInstances(probingPath, "PrireRel.ObdeRa*.dll", typeof( PrireRel.ObdeRa.Config.BaseConfig));
			
			// A new table on each call discards any loaded values, and Hashtable.Add throws if two
			// configs share a FunctionID.
			_configurations = new Hashtable();
			foreach (PrireRel.ObdeRa.Config.BaseConfig c in objs)
			{
				_configurations.Add(c.FunctionID, c);
			}
		}

		/// <summary>
		/// Lists the concrete type of each table entry so XmlSerializer can read and write
		/// subclasses held as BaseConfig.
		/// </summary>
		private static Type[] extraTypes()
		{
			ArrayList a = new ArrayList();
			foreach (object conf in configurations())
			{
				a.Add(conf.GetType());
			}
			return (Type[]) a.ToArray(typeof (System.Type));
		}

		/// <summary>
		/// Loads the configurations
		/// </summary>
		public static void load()
		{
			StreamReader reader = null;

			try
			{ 
				XmlSerializer deserializer = new XmlSerializer(typeof (ConfigurationWrapper), extraTypes());
            
				// open the file
				reader = new StreamReader(_filename);
            
				ConfigurationWrapper wrapper = (ConfigurationWrapper) deserializer.Deserialize(reader);
			
				foreach( object obj in wrapper.Configurations ) 
				{
					// Anything that is not a BaseConfig is skipped with a warning; for an XmlNode
					// array, the first node's text names the section.
					if (typeof(BaseConfig).IsAssignableFrom(obj.GetType())) 
					{
						BaseConfig b = (BaseConfig) obj;
						log.Info ("Loaded settings for : " + b.FunctionName);
						// Replaces the scanned instance by FunctionID, so settings absent from the
						// file keep their scanned defaults.
						_configurations[b.FunctionID] = b;
					} 
					else
					{
						// Extract name of node
						string nodeName = "?";
						try 
						{ 
							if ((typeof (XmlNode [])).IsAssignableFrom (obj.GetType()) && ((XmlNode [])obj).Length > 0)
								nodeName = ((XmlNode [])obj)[0].InnerText;
						}	
						catch(Exception) {}
						
						// Write warning
						log.WarnFormat("A section in the config file could not be loaded and will be ignored. Section name={0}", nodeName);
					}
				}

				log.Info ("Configuration loaded successfully.");            
			}
			catch (System.Exception e)
			{
				// Handle exception
				log.Error ("Config file problem, everything is rewritten!", e);
				// After a failure, entries loaded so far stay in the table and the rest keep their
				// defaults; the save below then overwrites the file with that state.
				MessageBox.Show("Der opstod en fejl da den nye konfiguration skulle gemmes." + Environment.NewLine +
					"Konfigurationen er nu gemt med standard værdier." + Environment.NewLine + e.Message);
			}
			finally
			{
				if(reader!= null) 
				{
					reader.Close();
				}
				reader = null;
			}
            
			// Runs after success too, so every load rewrites the file and fires each config's
			// change event.
			save();
		}

		/// <summary>
		/// Saves the configurations to the configuration file
		/// </summary>
		public static void save()
		{
			log.Debug("Request for config save.");

			if (_filename != null) 
			{

				StreamWriter writer = null;
				try
				{
					writer = new StreamWriter(_filename);
					ConfigurationWrapper wrapper = new ConfigurationWrapper();

					ArrayList list = new ArrayList();
					foreach (BaseConfig config in configurations())
					{
						list.Add(config);
						// The change event fires for each config before the file is written, even
						// if writing then fails.
						config.FireConfigChangedEvent();
					}
					wrapper.Configurations = (BaseConfig[]) list.ToArray(typeof (BaseConfig));

					XmlSerializer serializer = new XmlSerializer(wrapper.GetType(), extraTypes());
					log.Info("Saving configuration file to : " + _filename);
					serializer.Serialize(writer, wrapper);
					log.Info("Configuration successfully saved");
				}
				catch (Exception e)
				{
					log.Error("Error writing to config file.");
					log.Error(e.Message);
					log.Error(e.StackTrace);
					MessageBox.Show("Fejl, det var ikke muligt at gemme konfigurationen.");
				}
				finally
				{
					if(writer != null) 
					{
						writer.Close();
					}
					writer = null;
				}

			} 
			
		}
        
		/// <summary>
		/// Returns the configuration with the given function id
		/// </summary>
		/// <param name="id"></param>
		public static BaseConfig configuration(string id)
		{
			// Returns null for an unknown id, as the Hashtable indexer does.
			return (BaseConfig)_configurations[id];
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns>An arraylist of BaseConfig objects</returns>
		public static ArrayList configurations() 
		{
			// Returns a copy of the values, so callers can change the list without touching the
			// table; the order follows the Hashtable.
			return new ArrayList(_configurations.Values);
		}

	}
}
