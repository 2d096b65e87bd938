using System.Windows.Forms;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Framework {
	/// <summary>
	/// A simple debug and helpout UI Process
	/// </summary>
	public class DebugUIP : BaseUIP {
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private ctrlDebug ctrl;

		/// <summary>
		/// Creates a new Debug UIP
		/// </summary>
		public DebugUIP() {
			// Fixed id under which this debug process is registered and launched.
			FunctionID = "F99000";
			FunctionName = "Debug";
		}

	    /// <summary>
	    /// Does the actual work of creating the control and making it the main control
	    /// </summary>
	    /// <param name="args"></param>
	    public override void startFunction (FunctionArguments args) {
			// A fresh ctrlDebug is built on every start and the arguments are ignored, so earlier
			// debug state is not carried over.
			ctrl = new ctrlDebug();
			MainControl = ctrl;
		}

	    /// <summary>
	    /// Called from sub class - to divert to a call with arguments..
	    /// </summary>
	    public override void startFunction () {
			// The cast picks the FunctionArguments overload; without it the call would be
			// ambiguous or recurse into this parameterless overload.
			startFunction(null);
		}

	}
}
