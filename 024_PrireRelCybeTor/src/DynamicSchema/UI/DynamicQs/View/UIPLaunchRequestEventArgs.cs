/*
 * Carries what a host needs to launch another UIP: the function id, the scrollable view port to
 * show it in, and the function arguments. It also carries the guid of the launched UIP and the
 * host UIP. The three-argument constructor first runs the default constructor, which sets
 * FunctionID to "", the references to null, and the guid to Guid.Empty. It then overwrites the
 * three values it was given. GuidLaunchedUIP and HostUIP keep their defaults under both
 * constructors until a caller sets them.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	/// ----------------------------------------------------------------------------
	/// <summary>
	///     Arguments to the user interface launch request events</summary>
	/// ----------------------------------------------------------------------------
	public class UIPLaunchRequestEventArgs : System.EventArgs
	{
		private string _functionID;
		private ScrollableControl _viewPort;
		private FunctionArguments _functionArgs;
		private System.Guid _guidLaunchedUIP;
		private IUIProcess _HostUIP;
		/// ----------------------------------------------------------------------------
		/// <summary>
		///     Id of the UIP to launch</summary>
		/// ----------------------------------------------------------------------------
		public string FunctionID
		{
			get { return _functionID; }
			set { _functionID = value; }
		}

		/// ----------------------------------------------------------------------------
		/// <summary>
		///     The  view port to display the new UI</summary>
		/// ----------------------------------------------------------------------------			
		public ScrollableControl ViewPort
		{
			get { return _viewPort; }
			set { _viewPort = value; }
		}

		/// ----------------------------------------------------------------------------
		/// <summary>
		///     Function arguments to pass to UIP</summary>
		/// ----------------------------------------------------------------------------			
		public FunctionArguments FunctionArgs
		{
			get { return _functionArgs; }
			set { _functionArgs = value; }
		}

		/// <summary>
		/// This stays Guid.Empty unless a caller assigns it.
		/// </summary>
		public Guid GuidLaunchedUIP
		{
			get { return _guidLaunchedUIP; }
			set { _guidLaunchedUIP = value; }
		}

		public IUIProcess HostUIP
		{
			get { return _HostUIP; }
			set { _HostUIP = value; }
		}
		/// <summary>
		/// Chaining to this() makes the defaults run first, so the values passed here are the ones
		/// that stay.
		/// </summary>
		public UIPLaunchRequestEventArgs(string funcId, ScrollableControl viewPort, FunctionArguments args) : this ()
		{
			this.FunctionID = funcId;
			this.ViewPort = viewPort;
			this.FunctionArgs = args;
		}
		public UIPLaunchRequestEventArgs()
		{
			// FunctionID defaults to an empty string rather than null.
			FunctionID = "";
			ViewPort = null;
			FunctionArgs = null;
			GuidLaunchedUIP = Guid.Empty;
			HostUIP = null;
		}
	}
}
