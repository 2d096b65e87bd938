/*
 * Discovers configuration section types in matching assemblies and keeps one instance of each in a
 * static table keyed by FunctionID. It reads and writes all of them as one XML file. Constructors
 * taking a file name scan first, then load the file if it exists or save defaults if not. Load
 * itself ends by saving, so the file is rewritten with every scanned section. Because the table
 * and the file name are static, the most recent construction decides what Configuration, Load and
 * save see.
 */
using log4net;
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using System.Xml.Serialization;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Config
{
    public class ConfigFactory
    {
        /// <summary>
        /// Null until a Scan runs; each Scan replaces it with a fresh table of default instances.
        /// </summary>
        private static Dictionary<string, BaseConfig> configurations;

        public ConfigFactory()
        {
            Scan();
        }

        public ConfigFactory(string filename)
        {
            ConfigFactory.filename = filename;
            Scan();

            if (File.Exists(filename))
            {
                log.Info("Config file found, loading existing configuration");
                Load();
            }
            else
            {
                log.Info("Config file not found, writing a new one if nessesary with default values");
                MessageBox.Show("Konfigurations fil ikke fundet, skriver en ny med standard værdier.");
                save();
            }
        }

        public ConfigFactory(string filename, string probingPath)
        {
            ConfigFactory.filename = filename;
            if (probingPath == null)
            {
                Scan();
            }
            else
            {
                Scan(probingPath);
            }

            if (File.Exists(filename))
            {
                log.Info("Config file found, loading existing configuration");
                Load();
            }
            else
            {
                log.Info("Config file not found, writing a new one if nessesary with default values");
                MessageBox.Show("Konfigurations fil ikke fundet, skriver en ny med standard værdier.");
                save();
            }
        }

        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Set only by the constructors that take a file name; while it is null, save does nothing.
        /// </summary>
        private static string filename = null;

        public void Scan()
        {
            var appPath = System.Windows.Forms.Application.ExecutablePath.Substring(0, System.Windows.Forms.Application.ExecutablePath.LastIndexOf("\\"));
            Scan(appPath);
        }

        public void Scan(string probingPath)
        {
            // Asks ClassLoader for BaseConfig instances from assemblies matching this pattern
            // under the probing path.
            var instances = ClassLoader.LoadInstances(probingPath, "PrireRel.CybeTor.*.dll", typeof(BaseConfig));

            configurations = new Dictionary<string, BaseConfig>();
            foreach (BaseConfig config in instances)
            {
                // Add throws on a repeated FunctionID, so two sections sharing an ID stop the
                // scan.
                configurations.Add(config.FunctionID, config);
            }
        }

        /// <summary>
        /// Lists the runtime type of each current section so XmlSerializer can handle the
        /// subclasses stored in the wrapper's BaseConfig array.
        /// </summary>
        private static Type[] extraTypes()
        {
            var types = new ArrayList();
            foreach (var p in Configurations())
            {
                types.Add(p.GetType());
            }
            return (Type[])types.ToArray(typeof(Type));
        }

        public static void Load()
        {
            StreamReader sr = null;
            try
            {
                var serializer = new XmlSerializer(typeof(ConfigurationWrapper), extraTypes());
                sr = new StreamReader(filename);

                var wrapper = serializer.Deserialize(sr) as ConfigurationWrapper;

                foreach (BaseConfig config in wrapper.Configurations)
                {
                    log.Info("Loaded settings for : " + config.FunctionName);
                    // Replaces the scanned default by ID. A section in the file whose ID was not
                    // scanned is added as a new entry.
                    configurations[config.FunctionID] = config;
                }
                log.Info("Configuration loaded successfully.");
            }
            catch (Exception e)
            {
                log.Error("Config file load problem!", e);
                MessageBox.Show("Der opstod en fejl da den nye konfiguration skulle hentes.");
                // Returning here skips the save below, so a file that fails to load is left as it
                // was.
                return;
            }
            finally
            {
                sr?.Close();

                sr = null;
            }
            // Rewriting after a load adds any sections that were scanned but are absent from the
            // file, with their default values.
            save();
        }

        public static void save()
        {
            log.Debug("Request for config save.");
            if (filename != null)
            {
                StreamWriter sw = null;
                try
                {
                    sw = new StreamWriter(filename);
                    var wrapper = new ConfigurationWrapper();

                    var configs = new ArrayList();
                    foreach (BaseConfig config in Configurations())
                    {
                        configs.Add(config);
                        // Raised before serialization, so listeners run even when the write then
                        // fails.
                        config.FireConfigChangedEvent();
                    }
                    wrapper.Configurations = (BaseConfig[])configs.ToArray(typeof(BaseConfig));

                    var serializer = new XmlSerializer(wrapper.GetType(), extraTypes());
                    log.Info("Saving configuration file");
                    serializer.Serialize(sw, wrapper);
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
                    sw?.Close();

                    sw = null;
                }
            }
        }

        public static BaseConfig Configuration(string id)
        {
            // Throws KeyNotFoundException for an ID that no scan or load supplied.
            return configurations[id];
        }

        public static List<BaseConfig> Configurations()
        {
            // Returns a copy, so callers may change the list without touching the table.
            return new List<BaseConfig>(configurations.Values);
        }
    }
}
