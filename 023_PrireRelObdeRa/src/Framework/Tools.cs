using System.IO;
using System.Reflection;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Small checks the start runs before anything else.
    /// </summary>
    public class Tools
    {
        /// <summary>
        /// Looks up the named assembly the way the program would load it and gives its full name.
        /// A missing assembly throws FileNotFoundException.
        /// </summary>
        public static string QueryAssemblyInfo(string assemblyName)
        {
            Assembly assembly = Assembly.Load(new AssemblyName(assemblyName));
            if (assembly == null)
                throw new FileNotFoundException("Assembly not found", assemblyName);
            return assembly.FullName;
        }
    }
}
