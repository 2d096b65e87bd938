using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor {
    /// <summary>
    /// This is the base plugin class for Medical Journal Plugins
    /// </summary>
    public abstract class BasePatientPlugin {

        /// <summary>
        /// This is the CybeTor main entry for executing the plugin dll
        /// </summary>
        public virtual void Execute(int PatientId, string UserName, string Password, string PluginPath, int ClientHWND) {
        }

        /// <summary>
        /// Subclasses must implement this overload and GetMenuName; the virtual overloads default
        /// to doing nothing, so a plugin overrides only what its host calls.
        /// </summary>
        public abstract object Execute(string PatientId, string FirstName, string LastName);

        public virtual void Execute(string PatientId, string FirstName, string LastName, KeywordManager KM) {
        }

        public abstract string GetMenuName();
        public virtual void Execute(int PatientId, string UserName, string Password, bool DefaultLogin, string PluginPath, int ClientHWND, KeywordManager KM) {
        }



        /// <summary>
        /// Logs a client plugin access
        /// </summary>
        /// <param name="returnValue">ProcessReturnvalue, or -1 when no return value should be logged.</param>
        protected void LogClientPluginAccess(int returnValue) {
            // Logs without plugin parameters.
            this.LogClientPluginAccess(returnValue, null);
        }

        /// <summary>
        /// Logs a client plugin access
        /// </summary>
        /// <param name="returnValue">ProcessReturnvalue, or -1 when no return value should be logged.</param>
        /// <param name="attributes">Plugin parameters</param>
        protected void LogClientPluginAccess(int returnValue, PrireRel.Data.PropertyAttributes.GenericAttribute[] attributes) {
            // Figure out key
            string key = this.GetType().FullName;

            // The key is the runtime type's full name, so each derived plugin logs under its own
            // entry. Only zero counts as success; any other value, including -1, is logged as an
            // error.
            if (returnValue == 0) {
                DataManagerFactory.ClientPluginAccessManager.LogSuccess(key, attributes);
            } else {
                DataManagerFactory.ClientPluginAccessManager.LogError(key, returnValue, attributes);
            }

        }

        /// <summary>
        /// Logs a client plugin access
        /// </summary>
        /// <param name="proc">once exited, contains the return value to log</param>
        protected void LogClientPluginAccess(System.Diagnostics.Process proc) {
            this.LogClientPluginAccess(proc, null);
        }

        /// <summary>
        /// Logs a client plugin access
        /// </summary>
        /// <param name="proc">once exited, contains the return value to log</param>
        /// <param name="attributes">Plugin parameters</param>
        protected void LogClientPluginAccess(System.Diagnostics.Process proc, PrireRel.Data.PropertyAttributes.GenericAttribute[] attributes) {
            // Check exit state (otherwise we can't get exit code)
            int retVal = -99;
            // ExitCode can only be read after the process has exited; a null or still-running
            // process is logged as -99 instead.
            if (proc != null && proc.HasExited) {
                retVal = proc.ExitCode;
            }

            this.LogClientPluginAccess(retVal, attributes);
        }
    }
}
