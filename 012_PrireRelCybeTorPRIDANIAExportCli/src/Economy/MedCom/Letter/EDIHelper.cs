/*
 * Checks EDI records before they are rendered. It reads every public property of the given type
 * from the instance as a string and collects the names of any that are null. It then logs each one
 * by type and property name and throws.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    public static class EDIHelper
    {
        static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public static bool HaltOnNullStringProperties(Type t, Object instance)
        {
            List<string> nullValues = new List<string>();

            foreach (PropertyInfo pInfo in t.GetProperties())
            {
                if (((string)pInfo.GetValue(instance, null)) == null)
                {
                    nullValues.Add(pInfo.Name);
                }
            }

            if (nullValues.Count != 0)
            {
                log.Error("NULL VALUES NOT ALLOWED: ");

                foreach (string nullValue in nullValues)
                {
                    log.Warn(t.Name + "." + nullValue + " is NULL");
                }

                // Only the first null name goes into the exception; the others appear only in the
                // log.
                throw new ArgumentNullException(t.Name + "." + nullValues[0]);
            }


            return true;
        }
    }
}
