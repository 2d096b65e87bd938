/*
 * Installs process-wide handlers for unhandled exceptions and keeps two bounded, newest-first
 * buffers: UI history strings and recent log4net events. When an exception reaches a handler, it
 * takes a desktop screenshot and wraps the exception, history, buffered log lines, start time and
 * image in an ErrorWrapper. It then logs that text and shows a modal form of the configured error
 * type. Initialize must run before AddHistoryString, Shutdown or any handled exception, because it
 * creates the buffers those members use. Mail and service settings are looked up per call from the
 * registry, the keyword manager and constants.
 */
using System;
using System.Resources;
using System.Runtime.InteropServices;
using System.Collections;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Text;
using System.Drawing.Imaging;
using System.Drawing.Printing;

using System.Diagnostics;

using Microsoft.Win32;

using log4net;
using log4net.Config;
using log4net.Layout;
using log4net.Appender;
using log4net.Core;

using PrireRel.Framework;
using PrireRel.General;
namespace PrireRel.Framework
{
	public class ErrorHandler
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);		

		readonly static string ERROR_HANDLER_KEYWORD = "ErrorHandler";

		/// <summary>
		/// Limits used by the parameterless Initialize; the overload taking limits overwrites them
		/// first, because the log limit is fixed when DumpAppender is built.
		/// </summary>
		static internal int _maxUIPHistory = 20;
		static internal int _maxLogLines = 512;

		private static DateTime _clientStartTime;
		private static DumpAppender _dumpAppender;
		/// <summary>
		/// Newest entry at index 0; null until Initialize runs.
		/// </summary>
		private static ArrayList _HistoryList;

		internal const string SMTP_SERVER_DEFAULT = "mail.example.org";
		private const string SMTP_TO_DEFAULT = "nooneexample.org";
		private const string SMTP_REPLYTO_DEFAULT = "nooneexample.org";
		private const string SMTP_FROM_DEFAULT = "nooneexample.org";
		private const string WS_URL_DEFAULT = "http://example.org/service";

		private const string SMTP_SERVER_KEYWORD = "SMTP";
		private const string SMTP_TO_KEYWORD = "MailTo";
		private const string SMTP_REPLYTO_KEYWORD = "MailReplyTo";
		private const string SMTP_FROM_KEYWORD = "MailFrom";
		private const string WS_URL_KEYWORD = "WebserviceUrl";

		[DllImport("USER32.DLL")]
		public static extern IntPtr FindWindow(string lpClassName, string lpWindowName);

		/// <summary>
		/// Set only at the end of Initialize; Shutdown does not clear it.
		/// </summary>
		static private bool initialized = false;
		static public bool Initialized
		{
			get { return (initialized); }
		}

		/// <summary>
		/// Order matters: the fields must hold the new limits before Initialize reads _maxLogLines
		/// for the appender.
		/// </summary>
		static public void Initialize(int maxLogLines, int maxUIPHistory)
		{
			_maxLogLines = maxLogLines;
			_maxUIPHistory = maxUIPHistory;
			Initialize();
		}

		static public string SmtpServer
		{
			get
			{
				// The registry value is checked first, then the ErrorHandler keyword, then the
				// constant.
				return (StringTools.OrDefault(GetSmtpServerFromRegistry(), StringTools.OrDefault(GetKeyword(SMTP_SERVER_KEYWORD), SMTP_SERVER_DEFAULT)));
			}
		}

		static public string SmtpTo
		{
			get
			{
				return (StringTools.OrDefault(GetKeyword(SMTP_TO_KEYWORD), SMTP_TO_DEFAULT));
			}
		}

		static public string SmtpReplyTo
		{
			get
			{
				return (StringTools.OrDefault(GetKeyword(SMTP_REPLYTO_KEYWORD), SMTP_REPLYTO_DEFAULT));
			}
		}

		static public string SmtpFrom
		{
			get
			{
				return (StringTools.OrDefault(GetKeyword(SMTP_FROM_KEYWORD), SMTP_FROM_DEFAULT));
			}
		}

		static public string WebserviceUrl
		{
			get
			{
				return (StringTools.OrDefault(GetKeyword(WS_URL_KEYWORD), WS_URL_DEFAULT));
			}
		}

		/// <summary>
		/// Returns null when the key or value is missing, the value is blank after trimming, or
		/// reading throws, since every exception is swallowed here.
		/// </summary>
		static private string GetSmtpServerFromRegistry()
		{
			string smtpServer = null;

			try
			{
				RegistryKey key = null;
				
				key = Registry.LocalMachine.OpenSubKey("Software\\PrireRel");

				if (key!=null)
				{
					object obj = key.GetValue("ErrorHandlerSMTP");
					if (obj!=null)
					{
						if (obj.ToString().Trim()!="")
							smtpServer = obj.ToString().Trim();
					}

				}

				
			}
			catch
			{
			}

			return(smtpServer);
		}

		static private IKeywordManager _keywordManager = null;
		/// <summary>
		/// Looks up text within the ErrorHandler keyword group; the null-conditional yields null
		/// until InitializeKeywords has supplied a manager.
		/// </summary>
		static internal string GetKeyword(string text)
		{
			return(StringTools.OrDefault(_keywordManager?.GetKeyWordItemValue(ERROR_HANDLER_KEYWORD,text), null));
		}			


		static public void Initialize()
		{
			_HistoryList = new ArrayList();
			_clientStartTime = DateTime.Now;
			_dumpAppender = new DumpAppender(_maxLogLines);
			AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(UnhandledExceptionHandler);
			Application.ThreadException += new ThreadExceptionEventHandler(Application_ThreadException);
			// CatchException sends UI-thread exceptions to ThreadException rather than the
			// AppDomain event; WinForms rejects this call once the first window exists, so
			// Initialize has to run before any form is created.
			Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException);
			// Windows also routes errors raised while a key is pre-processed (ProcessCmdKey,
			// ProcessDialogKey) there; Mono's message loop pre-processes keys outside its catch, so
			// there KeyFilter does it. It is added at the first idle, after the filters a client adds
			// at its start, as the pre-processing follows them.
			if (Type.GetType("Mono.Runtime") != null)
				Application.Idle += AddKeyFilter;
			initialized = true;
		}

		private static void AddKeyFilter(object sender, EventArgs e)
		{
			// Unsubscribes first so the filter is added at only the first idle, not on every idle.
			Application.Idle -= AddKeyFilter;
			Application.AddMessageFilter(new KeyFilter());
		}

		private class KeyFilter : IMessageFilter
		{
			// Set while a menu strip has the keyboard: Mono's loop then hands it the keys itself.
			private static readonly FieldInfo menuKeys = typeof(Application).GetField("keyboard_capture", BindingFlags.Static | BindingFlags.NonPublic);

			public bool PreFilterMessage(ref Message m)
			{
				// WM_KEYDOWN to WM_SYSCHAR, the messages the loop pre-processes.
				if (m.Msg < 0x100 || m.Msg > 0x106 || menuKeys.GetValue(null) != null)
					return false;
				try
				{
					// Runs the control's pre-processing chain; when it reports MessageProcessed,
					// returning true stops the loop from dispatching the key.
					if (Control.FromHandle(m.HWnd)?.PreProcessControlMessage(ref m) == PreProcessControlState.MessageProcessed)
						return true;
				}
				catch (Exception ex)
				{
					// Raises Application.ThreadException, which reaches
					// Application_ThreadException and ProcessException; returning true drops the
					// key whose handling failed.
					Application.OnThreadException(ex);
					return true;
				}
				// Pre-processed here, so the loop only dispatches it (WM_NULL pre-processes to nothing).
				m.Msg = 0;
				return false;
			}
		}

		static public void InitializeKeywords(IKeywordManager keywordManager)
		{
			_keywordManager = keywordManager;
		}

		/// <summary>
		/// Write-only switch; removing with a new delegate works because delegates to the same
		/// static method compare equal.
		/// </summary>
		static private bool HandleExceptions
		{
			set
			{
				if (value == true)
				{
					AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(UnhandledExceptionHandler);
					Application.ThreadException += new ThreadExceptionEventHandler(Application_ThreadException);
				}
				else
				{
					AppDomain.CurrentDomain.UnhandledException -= new UnhandledExceptionEventHandler(UnhandledExceptionHandler);
					Application.ThreadException -= new ThreadExceptionEventHandler(Application_ThreadException);
				}
			}
		}

		/// <summary>
		/// Detaches the appender from the root logger and closes it, so no later events are
		/// buffered.
		/// </summary>
		static public void Shutdown()
		{
			_dumpAppender.Shutdown();
		}

		/// <summary>
		/// Inserts at the front and drops from the end; with a limit of 20, the 21st call removes
		/// the oldest entry and the count stays 20.
		/// </summary>
		static public void AddHistoryString(string s)
		{
			_HistoryList.Insert(0, s);
			if (_HistoryList.Count > _maxUIPHistory)
			{
				_HistoryList.RemoveAt(_HistoryList.Count - 1);
				_HistoryList.TrimToSize();
			}
		}

		private static void UnhandledExceptionHandler(object sender, UnhandledExceptionEventArgs args)
		{
			if (args.ExceptionObject.GetType() != typeof(ThreadAbortException))
			{
				// Thread aborts are ignored here as in Application_ThreadException.
				ProcessException((Exception)args.ExceptionObject);
			}
		}

		private static void Application_ThreadException(object sender, ThreadExceptionEventArgs e)
		{
			// Omit thread abort exceptions.
			if (e.Exception.GetType() != typeof(ThreadAbortException))
			{
				ProcessException(e.Exception);
			}
		}

		static public string Uptime
		{
			get
			{
				TimeSpan timeSpan = DateTime.Now.Subtract(_clientStartTime);
				// A span of 90061 seconds gives "Total uptime : 1 days, 1 hours, 1 minutes, 1
				// seconds."
				return "Total uptime : " + timeSpan.Days + " days, " + timeSpan.Hours + " hours, " + timeSpan.Minutes + " minutes, " + timeSpan.Seconds + " seconds.";
			}
		}


		private static void ProcessException(Exception ex)
		{
			// Handlers stay detached until the end, so an exception raised while the modal
			// dialog's loop runs is not fed back into ProcessException.
			HandleExceptions = false;

			ScreenCapture screenCapture = new ScreenCapture();
			Image capture = null;

			// Capture the Visual.
			try
			{
				// On failure capture stays null and is passed on to ErrorWrapper as is.
				capture = screenCapture.CaptureScreen();
			}
			catch
			{
				log.Warn("Failed to take a screenshot.");
			}

			try
			{
				// Wrap the exception along with machine info.
				ErrorWrapper wrappedException = new ErrorWrapper(ex, _HistoryList, _dumpAppender.dumpReversed, _clientStartTime, capture);
		
				// Write the error out to the tracelog.
				_dumpAppender.Pause = true;
				// With Pause set, DumpAppender drops these lines instead of buffering them,
				// keeping the banner out of the buffer.
				log.Error("###########################");
				log.Error("###     CLIENT ERROR    ###");
				log.Error("###########################");
				log.Error(wrappedException.Text);
				log.Error("###########################");
				_dumpAppender.Pause = false;

				// Load the error dialog.
				Form frmError = (Form)Activator.CreateInstance(Statics.FormErrorType, wrappedException);
				frmError.BringToFront();
				frmError.ShowDialog();
			}
			catch (Exception e)
			{
				// Failures in wrapping, logging or showing the dialog end up here, and handlers
				// are still re-attached after.
				log.Error("An error occured while trying to handle the error properly.");
				log.Error(e.Message);
				log.Error(e.StackTrace);
			}

			HandleExceptions = true;
		}

		/// <summary>
		/// Ring of the most recent logging events, newest at index 0, capped at _size.
		/// </summary>
		private class DumpAppender : AppenderSkeleton
		{
			private int _size;
			public bool _pause;

			public bool Pause
			{
				get { return _pause; }
				set { _pause = value; }
			}

			private System.Collections.ArrayList events = new System.Collections.ArrayList();

			public DumpAppender(int size)
			{
				Layout = new PatternLayout("%time [%thread] %-5level %logger - %message%newline");
				Threshold = log4net.Core.Level.All;

				Pause = false;
				_size = size;

				// Sizes below 5 are raised to 5, so the buffer always keeps at least five events.
				if (_size < 5)
				{
					_size = 5;
				}

				// Attaches this appender to the root of the log4net repository, so events from
				// every logger reach Append.
				BasicConfigurator.Configure(this);
			}

			public void Shutdown()
			{
				log4net.Repository.Hierarchy.Hierarchy hier = (log4net.Repository.Hierarchy.Hierarchy)log4net.LogManager.GetRepository();
				hier.Root.RemoveAppender(this);
				Close();
			}

			public int Size
			{
				get
				{
					return _size;
				}
				set
				{
					// Shrinking trims the oldest events from the end straight away.
					_size = value;
					while (events.Count > _size)
					{
						events.RemoveAt(events.Count - 1);
					}
				}
			}

			/// <summary>
			/// Keeps stored order, so the newest line comes first.
			/// </summary>
			public string[] dumpReversed
			{
				get
				{
					System.Collections.ArrayList lines = new System.Collections.ArrayList();
					foreach (LoggingEvent loggingEvent in events)
					{
						lines.Add(buildString(loggingEvent));
					}
					return (string[])lines.ToArray(typeof(string));
				}
			}

			public string[] dump
			{
				get
				{
					System.Collections.ArrayList lines = new System.Collections.ArrayList();
					foreach (LoggingEvent loggingEvent in events)
					{
						// Inserting each line at the front reverses stored order, so dump lists
						// the oldest line first.
						lines.Insert(0, buildString(loggingEvent));
					}
					return (string[])lines.ToArray(typeof(string));
				}
			}

			public static string buildString(LoggingEvent loggingEvent)
			{
				// Builds "timestamp [thread] LEVEL Class.Method - message" itself, independent of
				// the PatternLayout set in the constructor.
				string s = "";
				s = s + loggingEvent.TimeStamp;
				s = s + " ";
				s = s + "[" + loggingEvent.ThreadName + "]";
				s = s + " ";
				s = s + loggingEvent.Level.Name;
				s = s + " ";
				s = s + loggingEvent.LocationInformation.ClassName;
				s = s + ".";
				s = s + loggingEvent.LocationInformation.MethodName;
				s = s + " - ";
				s = s + loggingEvent.RenderedMessage;
				return s;
			}

			protected override void Append(LoggingEvent loggingEvent)
			{
				// Events that arrive while paused are discarded, not queued for later.
				if (!Pause)
				{
					events.Insert(0, loggingEvent);
					// Only the oldest event goes per append, since each call adds just one.
					if (events.Count > _size)
					{
						events.RemoveAt(events.Count - 1);
					}
				}
			}
		}

		private class ScreenCapture
		{
			/// <summary>
			/// Creates an Image object containing a screen shot of the entire desktop
			/// </summary>
			/// <returns></returns>
			public Image CaptureScreen()
			{
				// Captures the desktop window, using its window rectangle as the image size.
				return CaptureWindow(User32.GetDesktopWindow());
			}
			/// <summary>
			/// Creates an Image object containing a screen shot of a specific window
			/// </summary>
			/// <param name="handle">HWND handle to window</param>
			/// <returns></returns>
			public Image CaptureWindow(IntPtr handle)
			{
				// get te hDC of the target window
				IntPtr hdcSrc = User32.GetWindowDC(handle);
				// get the size
				User32.RECT windowRect = new User32.RECT();
				User32.GetWindowRect(handle,ref windowRect);
				// RECT holds edges, not sizes; for example, left 0 and right 1920 give a width of
				// 1920.
				int width = windowRect.right - windowRect.left;
				int height = windowRect.bottom - windowRect.top;
				// create a device context we can copy to
				IntPtr hdcDest = GDI32.CreateCompatibleDC(hdcSrc);
				// create a bitmap we can copy it to,
				// using the window's width/height
				IntPtr hBitmap = GDI32.CreateCompatibleBitmap(hdcSrc,width,height);
				// select the bitmap object
				IntPtr hOld = GDI32.SelectObject(hdcDest,hBitmap);
				// bitblt over
				GDI32.BitBlt(hdcDest,0,0,width,height,hdcSrc,0,0,GDI32.SRCCOPY);
				// restore selection
				GDI32.SelectObject(hdcDest,hOld);
				// clean up
				GDI32.DeleteDC(hdcDest);
				// Image.FromHbitmap builds a GDI+ copy, so the GDI bitmap can be deleted after it.
				User32.ReleaseDC(handle,hdcSrc);
				// get a .NET image object for it
				Image img = Image.FromHbitmap(hBitmap);
				// free up the Bitmap object
				GDI32.DeleteObject(hBitmap);
				return img;
			}

			public void CaptureWindowToFile(IntPtr handle, string filename, ImageFormat format)
			{
				Image img = CaptureWindow(handle);
				// The image is written to the caller's path in the caller's format.
				img.Save(filename,format);
			}
			public void CaptureScreenToFile(string filename, ImageFormat format)
			{
				Image img = CaptureScreen();
				img.Save(filename,format);
			}

			// Helper class containing Gdi32 API functions
			private class GDI32
			{
		
				/// <summary>
				/// Raster operation code that copies source pixels unchanged.
				/// </summary>
				public const int SRCCOPY = 0x00CC0020; // BitBlt dwRop parameter
				[DllImport("gdi32.dll")]
				public static extern bool BitBlt(IntPtr hObject,int nXDest,int nYDest,
					int nWidth,int nHeight,IntPtr hObjectSource,
					int nXSrc,int nYSrc,int dwRop);
				[DllImport("gdi32.dll")]
				public static extern IntPtr CreateCompatibleBitmap(IntPtr hDC,int nWidth,
					int nHeight);
				[DllImport("gdi32.dll")]
				public static extern IntPtr CreateCompatibleDC(IntPtr hDC);
				[DllImport("gdi32.dll")]
				public static extern bool DeleteDC(IntPtr hDC);
				[DllImport("gdi32.dll")]
				public static extern bool DeleteObject(IntPtr hObject);
				[DllImport("gdi32.dll")]
				public static extern IntPtr SelectObject(IntPtr hDC,IntPtr hObject);
			}

			// Helper class containing User32 API functions
			private class User32
			{
				/// <summary>
				/// Sequential layout keeps the field order the native RECT expects when passed by
				/// ref.
				/// </summary>
				[StructLayout(LayoutKind.Sequential)]
				public struct RECT
				{
					public int left;
					public int top;
					public int right;
					public int bottom;
				}

	
				[DllImport("user32.dll")]
				public static extern IntPtr GetDesktopWindow();
				[DllImport("user32.dll")]
				public static extern IntPtr GetWindowDC(IntPtr hWnd);
				[DllImport("user32.dll")]
				public static extern IntPtr ReleaseDC(IntPtr hWnd,IntPtr hDC);
				[DllImport("user32.dll")]
				public static extern IntPtr GetWindowRect(IntPtr hWnd,ref RECT rect);
			}
		}
	}
}
