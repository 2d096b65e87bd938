/*
 * Scans a folder for assembly files that match name patterns, loads each one with
 * Assembly.LoadFrom, and selects the non-abstract classes whose direct base type equals the
 * requested type or that implement it as an interface. LoadTypes returns those types;
 * LoadInstances creates one object per matching type through Activator.CreateInstance. Overloads
 * without a path use the folder of the running executable. The static TypeLoaded and
 * InstanceLoaded events fire synchronously for each newly added result while the scan runs.
 * LoadTypes keeps the types that did load when some fail; LoadInstances lets assembly and type
 * loading errors propagate.
 */
using System;
using System.Collections;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace PrireRel.Framework
{
  /// <summary>
  /// Used to scan folder for DLLs
  /// public Type[] LoadTypes(string path, string pattern, Type interface) this loads the types of the classes.
  /// public Type[] LoadTypes(string path, string[] patterns, Type interface) this loads the types of the classes.
  /// public object[] LoadInstances(string path, string pattern, Type interface) this loads instances of of the classes.
  /// public object[] LoadInstances(string path, string[] patterns, Type interface) this loads instances of of the classes.
  /// </summary>
  public class ClassLoader
  {
    /// <summary>
    /// Logger named after the declaring type, found by reflection.
    /// </summary>
    private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    /// <summary>
    /// Delegate for the InstanceLoaded delegate
    /// </summary>
    public delegate void InstanceLoadedDelegate(object o);

    /// <summary>
    /// Delegate for the TypeLoaded delegate
    /// </summary>
    public delegate void TypeLoadedDelegate(Type t);
    /// <summary>
    /// Event that stems from instances of classes loaded
    /// </summary>
    public static event InstanceLoadedDelegate InstanceLoaded;
    /// <summary>
    /// Event that stems from types loaded
    /// </summary>
    public static event TypeLoadedDelegate TypeLoaded;

    #region public Type[] LoadTypes
    /// <summary>
    /// Used to load types.
    /// </summary>
    public static Type[] LoadTypes(string pattern, Type type)
    {
      // Wraps the single pattern in an array and defaults to the executable's folder.
      return LoadTypes(new string[] { pattern }, type);
    }

    /// <summary>
    /// used to load types
    /// </summary>
    public static Type[] LoadTypes(string[] patterns, Type type)
    {
      // Application.ExecutablePath comes from Windows Forms, so this default folder is the running
      // program's own directory.
      return LoadTypes(Path.GetDirectoryName(Application.ExecutablePath), patterns, type);
    }

    /// <summary>
    /// used to load types
    /// </summary>
    public static Type[] LoadTypes(string path, string pattern, Type type)
    {
      return LoadTypes(path, new string[] { pattern }, type);
    }

    /// <summary>
    /// used to load types
    /// </summary>
    public static Type[] LoadTypes(string path, string[] patterns, Type type)
    {
      // ArrayList with a Contains check, so each Type object appears at most once and TypeLoaded
      // fires once for it.
      ArrayList types = new ArrayList();
      Assembly assembly;
      Type[] allTypes;
      Type[] allInterfaces;
      // DirectoryInfo is used only for the full path in the log, and creating it does not require
      // the folder to exist.
      DirectoryInfo dirInfo = new DirectoryInfo(path);

      string[] files;
      log.InfoFormat("Class Scan Begin - Folder : {0}", dirInfo.FullName);
      foreach (string pattern in patterns)
      {
        log.Debug("Pattern = " + pattern);
      }
      log.Debug("Type = " + type);
      // A missing folder logs a warning and returns an empty array.
      if (Directory.Exists(path))
      {
        // The list of files to load comes from FileHelper.ResolveFiles for this folder and
        // patterns.
        files = FileHelper.ResolveFiles(path, patterns);
        foreach (string file in files)
        {
          assembly = null;
          try
          {
            // GetTypes throws ReflectionTypeLoadException when some types in the assembly cannot
            // be loaded.
            assembly = Assembly.LoadFrom(file);
            allTypes = assembly.GetTypes();
          }
          catch (System.Reflection.ReflectionTypeLoadException rfe)
          {
            foreach (Exception ex in rfe.LoaderExceptions)
            {
              log.Error("The following LoaderException occurred: " + ex.Message, ex);
            }
            // Each loader failure is logged, and the scan goes on with the partial type list.
            allTypes = rfe.Types;
          }
          catch (Exception ex)
          {
            log.Error("The following general exception occurred during assembly loading: " + ex.Message, ex);
            // Any other failure, such as a file that is not a valid assembly, is rethrown and ends
            // the whole scan; handlers of TypeLoaded have already seen the types added before it.
            throw;
          }

          // If the ReflectionTypeLoadException branch above ran, the types that failed to load
          // are null entries and are skipped.
          foreach (Type availableType in allTypes)
          {
            if (availableType != null && availableType.IsClass)
            {
              if (!availableType.IsAbstract)
              {
                allInterfaces = availableType.GetInterfaces();
                // Only the direct base type is compared; if C derives from B and B from the
                // requested class A, then B matches but C does not.
                if (type == availableType.BaseType)
                {
                  try
                  {
                    if (!types.Contains(availableType))
                    {
                      types.Add(availableType);
                      if (TypeLoaded != null) TypeLoaded(availableType);
                      log.Debug("Adding : " + availableType.FullName);
                    }
                  }
                  catch (Exception exception)
                  {
                    log.Error("there was an error adding a dynamic class!" + exception.Message);
                    log.Error(exception.Message);
                    log.Error(exception.StackTrace);
                  }
                }
                else
                {
                  // GetInterfaces also returns interfaces inherited from base classes and other
                  // interfaces, so a subclass of an implementer matches as well.
                  foreach (Type anInterface in allInterfaces)
                  {
                    if (type == anInterface)
                    {
                      try
                      {
                        if (!types.Contains(availableType))
                        {
                          types.Add(availableType);
                          if (TypeLoaded != null) TypeLoaded(availableType);
                          log.Debug("Adding : " + availableType.FullName);
                        }
                      }
                      catch (Exception exception)
                      {
                        log.Error("******* CLASSLOADER EXCEPTION ***********");
                        log.Error("Class Name : " + availableType.FullName);
                        log.Error("Interface : " + anInterface.FullName);
                        log.Error("there was an error adding a dynamic class!" + exception.Message);
                        log.Error(exception.Message);
                        log.Error(exception.StackTrace);
                        // Unlike the base-type branch, which logs and goes on, a failure here is
                        // rethrown after logging and stops the scan.
                        throw exception;
                      }
                    }
                  }
                }
              }
            }
          }
        }
      }
      else
      {
        log.Warn("directory not found : " + path);
      }
      log.InfoFormat("Class Scan End - Found {0} Classes.", types.Count);
      // ToArray(typeof(Type)) produces a real Type[] rather than object[].
      return (Type[])types.ToArray(typeof (Type));
    }
    #endregion
    #region public object LoadIntances
    /// <summary>
    /// Used to load instances.
    /// </summary>
    public static object[] LoadIntances(string pattern, Type type)
    {
      // Defaults to the executable's folder; passes the single pattern on unchanged.
      return LoadInstances(Path.GetDirectoryName(Application.ExecutablePath), pattern, type);
    }

    /// <summary>
    /// used to load instances
    /// </summary>
    public static object[] LoadIntances(string[] patterns, Type type)
    {
      return LoadInstances(Path.GetDirectoryName(Application.ExecutablePath), patterns, type);
    }

    /// <summary>
    /// used to load instances
    /// </summary>
    public static object[] LoadInstances(string path, string pattern, Type type)
    {
      return LoadInstances(path, new string[] { pattern }, type);
    }

    /// <summary>
    /// used to load instances
    /// </summary>
    public static object[] LoadInstances(string path, string[] patterns, Type type)
    {
      // Keyed by Type, so each matching class yields at most one instance.
      Hashtable instances = new Hashtable();
      Assembly assembly;
      Type[] allTypes;
      Type[] allInterfaces;
      DirectoryInfo dirInfo = new DirectoryInfo(path);

      string[] files;
      log.InfoFormat("Class Scan Begin - Folder : {0}", dirInfo.FullName);

      foreach (string pattern in patterns)
      {
        log.Debug("Pattern = " + pattern);
      }
      log.Debug("Type = " + type.ToString());
      if (Directory.Exists(path))
      {
        files = FileHelper.ResolveFiles(path, patterns);
        foreach (string file in files)
        {
          // No try here: a load failure or ReflectionTypeLoadException from GetTypes leaves the
          // method at once.
          assembly = Assembly.LoadFrom(file);
          allTypes = assembly.GetTypes();
          foreach (Type availableType in allTypes)
          {
            if (availableType.IsClass)
            {
              if (!availableType.IsAbstract)
              {
                allInterfaces = availableType.GetInterfaces();
                if (type == availableType.BaseType)
                {
                  try
                  {
                    // Needs a constructor callable without arguments; the object is created before
                    // the duplicate check, so a duplicate is built and then dropped. Constructor
                    // failures are logged and the type skipped.
                    object instance = Activator.CreateInstance(availableType);
                    if (!instances.ContainsKey(availableType))
                    {
                      instances.Add(availableType, instance);
                      if (InstanceLoaded != null)
                        InstanceLoaded(instance);
                      log.Debug("Adding : " + availableType.FullName);
                    }
                  }
                  catch (Exception exception)
                  {
                    log.Error("there was an error adding a dynamic class!" + exception.Message);
                    log.Error(exception.Message);
                    log.Error(exception.StackTrace);
                  }
                }
                else
                {
                  foreach (Type anInterface in allInterfaces)
                  {
                    if (type == anInterface)
                    {
                      try
                      {
                        object instance = Activator.CreateInstance(availableType);
                        if (!instances.ContainsKey(availableType))
                        {
                          instances.Add(availableType, instance);
                          if (InstanceLoaded != null)
                            InstanceLoaded(instance);
                          log.Debug("Adding : " + availableType.FullName);
                        }
                      }
                      catch (Exception exception)
                      {
                        // Logged but not rethrown, so one failing class does not end the scan.
                        log.Error("******* CLASSLOADER EXCEPTION ***********");
                        log.Error("Class Name : " + availableType.FullName);
                        log.Error("Interface : " + anInterface.FullName);
                        log.Error("there was an error adding a dynamic class!" + exception.Message);

                        log.Error(exception.Message);
                        log.Error(exception.StackTrace);
                      }
                    }
                  }
                }
              }
            }
          }
        }
      }
      else
      {
        log.Warn("directory not found : " + path);
      }
      log.InfoFormat("Class Scan End - Found {0} Classes.", instances.Count);
      // The array's element type is the requested type, cast to object[] through array covariance;
      // order follows Hashtable enumeration, not discovery order.
      return (object[])new ArrayList(instances.Values).ToArray(type);
    }
    #endregion
  }
}
