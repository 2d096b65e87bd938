using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

using log4net;

namespace PrireRel.Framework
{
    /// <summary>
    /// Keeps the modules (screens known by a function ID) that the program's assemblies hold.
    /// Load scans the assemblies beside the program whose file names fit the patterns for
    /// non-abstract classes implementing IModule, and registers each class under its ID.
    /// CreateInstance then makes a new module by its ID.
    /// </summary>
    public class ModuleManager
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public delegate void ModuleAddedDelegate(IModule module);

        /// <summary>
        /// Raised once for each module registered by Load.
        /// </summary>
        public static event ModuleAddedDelegate ModuleAdded;

        private static readonly Dictionary<string, Type> _modules = new Dictionary<string, Type>();

        public static void Load(string pattern)
        {
            Load(new string[] { pattern });
        }

        public static void Load(string[] patterns)
        {
            string path = AppDomain.CurrentDomain.BaseDirectory;
            List<string> files = new List<string>();
            foreach (string pattern in patterns)
            {
                foreach (string file in Directory.GetFiles(path, pattern))
                {
                    if (!files.Contains(file))
                        files.Add(file);
                }
            }

            foreach (string file in files)
            {
                Assembly assembly = Assembly.LoadFrom(file);
                Type[] types;
                try
                {
                    types = assembly.GetTypes();
                }
                catch (ReflectionTypeLoadException ex)
                {
                    foreach (Exception loaderException in ex.LoaderExceptions)
                        log.Error("Loading types of " + file + " failed: " + loaderException.Message);
                    types = Array.FindAll(ex.Types, t => t != null);
                }

                foreach (Type type in types)
                {
                    if (!type.IsClass || type.IsAbstract || !typeof(IModule).IsAssignableFrom(type))
                        continue;
                    if (type.GetConstructor(Type.EmptyTypes) == null)
                        continue;

                    IModule module;
                    try
                    {
                        module = (IModule)Activator.CreateInstance(type);
                    }
                    catch (Exception ex)
                    {
                        log.Error("Module " + type.FullName + " could not be created: " + ex.Message, ex);
                        continue;
                    }

                    if (string.IsNullOrEmpty(module.ID))
                        continue;

                    if (_modules.ContainsKey(module.ID) && _modules[module.ID] != type)
                        log.Warn("Module " + module.ID + " is declared by " + _modules[module.ID].FullName + " and " + type.FullName + "; the last one is used.");

                    _modules[module.ID] = type;
                    log.Debug("Module " + module.ID + " : " + type.FullName);
                    if (ModuleAdded != null)
                        ModuleAdded(module);

                    IDisposable disposable = module as IDisposable;
                    // A screen's Dispose may expect a started screen (its controls made); this
                    // instance was never started, so such a failure only goes to the log.
                    try
                    {
                        if (disposable != null)
                            disposable.Dispose();
                    }
                    catch (Exception ex)
                    {
                        log.Debug("Module " + module.ID + " could not be disposed unstarted: " + ex.Message);
                    }
                }
            }
        }

        public static bool HasModule(string id)
        {
            return id != null && _modules.ContainsKey(id);
        }

        /// <summary>
        /// Returns a new instance of the module with this ID, or null if no module has it.
        /// </summary>
        public static IModule CreateInstance(string id)
        {
            Type type;
            if (id == null || !_modules.TryGetValue(id, out type))
            {
                log.Warn("No module with the id " + id);
                return null;
            }
            return (IModule)Activator.CreateInstance(type);
        }
    }
}
