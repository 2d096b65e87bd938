/*
 * Loads the provider's assembly from the given folder and asks its Main class for the list of
 * external vendors.
 */
using System;
using System.Collections;
using System.Reflection;

namespace PrireRel.CybeTor.IExternalVendor
{
    public class ExternalVendorProvider
    {
        private string provName = "";
        private string path = "";

        public ExternalVendorProvider(string Path, string ProviderName)
        {
            path = Path;
            provName = ProviderName;
        }
        public ArrayList GetExternalVendors()
        {
            {
                try
                {
                    Assembly assembly = Assembly.LoadFile(path + @"\" + provName + ".dll");

                    Type classType = assembly.GetType(provName + ".Main");

                    object obj = Activator.CreateInstance(classType);

                    // Calls a public, parameterless GetExternalVendors on "<provider>.Main". Any
                    // failure, including a missing file, type or method or a result of another
                    // type, returns an empty list.
                    return (ArrayList)(classType.GetMethod("GetExternalVendors").Invoke(obj, null));
                }
                catch (Exception)
                {
                    return new ArrayList();
                }
            }
        }
    }
}
