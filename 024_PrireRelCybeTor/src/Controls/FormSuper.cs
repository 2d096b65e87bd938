using System;
using System.Drawing;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using log4net;
using PrireRel.Configuration;
using PrireRel;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Framework.ContextWrappers;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Base window for the program. It sets its icon from imageList1, closes on Escape, and
	/// restores and stores its bounds under its Name.
	/// </summary>
	public class FormSuper : System.Windows.Forms.Form
	{
		/// <summary>
		/// This is shared by every form. It only takes effect when RecalcIcon runs: true picks
		/// image 1, false picks image 0.
		/// </summary>
		public static bool UseAlternateIcon        = false; 
		private System.Windows.Forms.ImageList imageList1;
		private System.ComponentModel.IContainer components;


		
		// Microsoft definitions (see http://www.microsoft.com/msdn)
		private const int WM_KEYDOWN = 0x0100;
		private const int WM_SETICON = 0x0080; // Sets the form icon.
		private const int GW_OWNER = 4; // Gets a window's owner
		private const int ICON_SMALL = 0;
		private const int ICON_BIG = 1;        



		#region MEMORY_MANAGER

		// This code is only run on systems of type Win32NT. More details
		//  1) http://msdn.microsoft.com/library/en-us/dndotnet/html/performanceguidelines.asp#performanceguidelinesch7_5 
		//  2) http://support.microsoft.com/default.aspx?scid=kb;EN-US;Q293215
		
		[DllImport("kernel32.dll")]
		private static extern bool SetProcessWorkingSetSize(
			IntPtr hProcess,
			int dwMinimumWorkingSetSize,
			int dwMaximumWorkingSetSize);
	
		[DllImport("user32.dll")]
		private static extern int SendMessage(
			IntPtr hwnd, 
			int message,
			int wParam,
			IntPtr lParam);

		[DllImport("user32.dll", ExactSpelling=true)] 
		private static extern IntPtr GetWindow(IntPtr hwnd, 
			int cmd ); 


		public void SaveMemory()
		{
			// Calling garbage collector to remove garbage.
			GC.Collect();
			// Calling to wait till finilizers are done.
			GC.WaitForPendingFinalizers();

			// Passing -1 for both sizes asks Windows to trim the process working set. The call is
			// made only on Win32NT platforms.
			if(Environment.OSVersion.Platform == PlatformID.Win32NT)
				FormSuper.SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, -1, -1 );
		}
		#endregion


		public FormSuper() : base()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			Init();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		
		protected override void Dispose(bool disposing)
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
			// This runs after base.Dispose, so every form disposal forces a full collection and
			// waits for finalizers.
			SaveMemory();
		}

#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSuper));
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.SuspendLayout();
			// 
			// imageList1
			// 
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			this.imageList1.Images.SetKeyName(0, "");
			this.imageList1.Images.SetKeyName(1, "");
			// 
			// FormSuper
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(486, 288);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "FormSuper";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "FormSuper";
			this.Closed += new System.EventHandler(this.Form1_Closed);
			this.Deactivate += new System.EventHandler(this.FormSuper_Deactivate);
			this.Load += new System.EventHandler(this.Form1_Load);
			this.VisibleChanged += new System.EventHandler(this.FormSuper_VisibleChanged);
			this.ResumeLayout(false);
		}
#endregion

		public void RecalcIcon()
		{
			if (UseAlternateIcon)
			{
				this.Icon = System.Drawing.Icon.FromHandle(((Bitmap)imageList1.Images[1]).GetHicon());
			}
			else
			{
				this.Icon = System.Drawing.Icon.FromHandle(((Bitmap)imageList1.Images[0]).GetHicon());			
			}
		}

		private void Init()
		{
			RecalcIcon();
		}

		protected override bool ProcessKeyPreview(ref System.Windows.Forms.Message m)
		{
			// An Escape key-down closes the form before the focused control sees it. Returning
			// true marks the key as handled.
			if ( (m.WParam.ToInt32() == (int)Keys.Escape) && (m.Msg == FormSuper.WM_KEYDOWN) )
			{
				this.Close();
				return true;
			}
			return base.ProcessKeyPreview (ref m);
		}

		/// <summary>
		/// Follows the GW_OWNER chain and keeps the last non-zero handle. With no owner this
		/// returns the form's own handle; if the form is disposed it returns zero.
		/// </summary>
		private IntPtr GetTopLevelOwner(Control c)
		{
			IntPtr retVal;  // Our return value

			if (!c.IsDisposed)
			{
				// Get the handle of a control in the form. We use the form itself.
				retVal = c.Handle;          

				// Temp value to hold the last value returned from the API 
				// (generally the next higher level while traversing to the top-level).
				IntPtr h = c.Handle;

				while (h != IntPtr.Zero)
				{
					h = GetWindow(h, FormSuper.GW_OWNER); // Get the owner window

					if (h != IntPtr.Zero)
					{
						retVal = h;    // Update the return value
					}
				}				
				return retVal;
			}
			return IntPtr.Zero;
		}
		
		// Changes the icon of the top-level form of an application when
		//  called.
		private void Form1_Load(object sender, System.EventArgs e)
		{
			// Use the interop method to change the icon of our form. In this 
			//  case we do it to the owning form, since that is what really
			//  owns the icon.
			// Where user32 lacks GetWindow (Mono) the form keeps the icon it was given.
			try { SendMessage(GetTopLevelOwner(this), FormSuper.WM_SETICON, FormSuper.ICON_BIG, Icon.Handle); }
			catch (EntryPointNotFoundException) { }
		}

		private void Form1_Closed(object sender, System.EventArgs e)
		{
			// Sends a zero handle as the big icon to the same top-level window that Form1_Load
			// set.
			// Where user32 lacks GetWindow (Mono) Form1_Load set nothing, so there is nothing to reset.
			try { SendMessage(GetTopLevelOwner(this), FormSuper.WM_SETICON, FormSuper.ICON_BIG, new IntPtr(0)); }
			catch (EntryPointNotFoundException) { }
		}

		private void FormSuper_VisibleChanged(object sender, System.EventArgs e)
		{
			// Nothing is restored unless Framework.Statics.IsRunning is true.
			if (!PrireRel.CybeTor.Framework.Statics.IsRunning) return; 
			if (Visible)
            {
                Rectangle r;

                if(PrireRel.Configuration.Statics.TMCWindowPositionConfig != null && PrireRel.Configuration.Statics.TMCWindowPositionConfig.WindowPositions.ContainsKey(Name))
                {
                    r = PrireRel.Configuration.Statics.TMCWindowPositionConfig.WindowPositions[Name];
                    // The saved size is not applied as is. It goes through GenerateValidSize
                    // together with the current size.
                    r.Size = ContextWrapperBase.GenerateValidSize(r.Size, Size); 
                }
                else
                {
                     r = new Rectangle(this.Location, Size); 
                }
                Location = r.Location;
                Size     = r.Size; 
                WindowPositionHelper.ResolveWindowPosition(this);
                // Manual keeps WinForms from repositioning the form over the restored bounds.
                StartPosition = FormStartPosition.Manual; // Ensure that no additional auto-location is performed.
            }
		}

		private void FormSuper_Deactivate(object sender, System.EventArgs e)
		{
			if (PrireRel.Configuration.Statics.TMCWindowPositionConfig != null) 
            { 
                // Windows reports -32000 for a minimized window. If either coordinate has that
                // value, nothing is saved, so the form is not restored off-screen.
                if (this.Location.X != -32000 && this.Location.Y != -32000)
                {
                    // Bounds are keyed by Name, so forms that share a Name share one saved
                    // rectangle.
                    PrireRel.Configuration.Statics.TMCWindowPositionConfig.WindowPositions[Name] = new Rectangle(this.Location, this.Size);
                }
			}
		}
	}
}
