using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Collections;
using PrireRel.Controls.Interfaces;

namespace PrireRel.Controls
{
	/// <summary>
	/// Main status bar with user panel, status text with history and network/online icon.
	/// </summary>
	public class StatusBarMain : System.Windows.Forms.StatusBar, IStatusMessageListener
	{
		public static object WM_SET_STATUS_TEXT = 44000;
		private Icon offlineIcon;
		private Icon onlineIcon;
		private Icon networkonIcon;
		private Icon networkoffIcon;

		private enum enumImages : int { NetworkOn = 0, NetworkOff = 1, User = 2, Online = 3, Offline = 4 }

		private delegate void SetStatusPanelIcon(Icon icon);

		/////////////////////////////////////////////////
		/// DESIGNER SECTION
		#region // Designer
		private System.ComponentModel.IContainer components;
		protected System.Windows.Forms.StatusBarPanel StatusPanelUser;
		protected System.Windows.Forms.StatusBarPanel StatusPanelStatus;
		protected System.Windows.Forms.StatusBarPanel StatusPanelIcon;
		protected System.Windows.Forms.ImageList ImageListMain;
		#endregion
		#region Events
		/// <summary>
		/// Event method called when the user info panel is clicked
		/// </summary>
		public event ShowUserInfoEventHandler ShowUserInfo;

		/// <summary>
		/// Method description
		/// </summary>
		public delegate void ShowUserInfoEventHandler();
		#endregion

		private ListBox LB = new ListBox();
		private bool HistoryIsVisible = false;
		private Form HistoryForm;

		private IStatusMessageHandler _StatusMessageHandler;

		/// <summary>
		/// Constructor
		/// </summary>
		public StatusBarMain()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(StatusBarMain));

			this.StatusPanelUser.Icon = UserIcon;
			this.Panels[0].ToolTipText = "Klik her, for at se bruger info";
			// Panels are indexed by their order in InitializeComponent: 0 user, 1 status, 2 icon.
			this.Panels[1].MinWidth = 0;

			// The images are converted to icons once, so ShowNetwork and ShowOnlineStatusIcon can
			// switch icons without creating new handles each time.
			Bitmap b = (Bitmap)ImageListMain.Images[(int)enumImages.Offline];
			offlineIcon = Icon.FromHandle(b.GetHicon());

			b = (Bitmap)ImageListMain.Images[(int)enumImages.Online];
			onlineIcon = Icon.FromHandle(b.GetHicon());

			b = (Bitmap)ImageListMain.Images[(int)enumImages.NetworkOn];
			networkonIcon = Icon.FromHandle(b.GetHicon());

			b = (Bitmap)ImageListMain.Images[(int)enumImages.NetworkOff];
			networkoffIcon = Icon.FromHandle(b.GetHicon());

			// Starts the icon panel with the network-off icon until a caller reports activity or
			// online state.
			this.ShowNetwork(false);
		}

		/// <summary>
		/// Handles the window message that sets the status text
		/// </summary>
		/// <param name="m">The window message</param>
		protected override void WndProc(ref Message m)
		{
			// The message number is stored boxed as object, so it is converted to a number before
			// comparing with the integer message id.
			if (m.Msg == Convert.ToDouble(WM_SET_STATUS_TEXT))
			{
				string message = null;
				try
				{
					// LParam is read as a pointer to a null-terminated ANSI string in this
					// process's memory; any failure to read or display it is swallowed so a bad
					// message cannot break the bar.
					message = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(m.LParam);
					this.SetStatusbarText(message);
				}
				catch (Exception)
				{
					// Just to avoid the exception
				}
			}
			// Every message, including the status text one, still goes to the base status bar so
			// its normal handling is kept.
			base.WndProc (ref m);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}  

			// Unregisters from the handler even when disposing is false, so the handler no longer
			// keeps this bar as a listener.
			if (this._StatusMessageHandler != null) this._StatusMessageHandler.RemoveListener(this);
			
			// The four icons were made from GetHicon handles in the constructor and belong to this
			// bar, so they are released here.
			if (this.onlineIcon != null) onlineIcon.Dispose();
			if (this.offlineIcon != null) offlineIcon.Dispose();
			if (this.networkonIcon != null) networkonIcon.Dispose();
			if (this.networkoffIcon != null) networkoffIcon.Dispose();

		
			base.Dispose( disposing );
		}


		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(StatusBarMain));
			this.StatusPanelUser = new System.Windows.Forms.StatusBarPanel();
			this.StatusPanelStatus = new System.Windows.Forms.StatusBarPanel();
			this.StatusPanelIcon = new System.Windows.Forms.StatusBarPanel();
			this.ImageListMain = new System.Windows.Forms.ImageList(this.components);
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelUser)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelStatus)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelIcon)).BeginInit();
			// 
			// StatusPanelUser
			// 
			this.StatusPanelUser.Alignment = System.Windows.Forms.HorizontalAlignment.Center;
			this.StatusPanelUser.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised;
			this.StatusPanelUser.MinWidth = 0;
			this.StatusPanelUser.Width = 25;
			// 
			// StatusPanelStatus
			// 
			this.StatusPanelStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.StatusPanelStatus.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised;
			this.StatusPanelStatus.MinWidth = 0;
			this.StatusPanelStatus.Width = 711;
			// 
			// StatusPanelIcon
			// 
			this.StatusPanelIcon.Alignment = System.Windows.Forms.HorizontalAlignment.Center;
			this.StatusPanelIcon.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised;
			this.StatusPanelIcon.MinWidth = 0;
			this.StatusPanelIcon.Width = 40;
			// 
			// ImageListMain
			// 
			this.ImageListMain.ImageSize = new System.Drawing.Size(16, 16);
			this.ImageListMain.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("ImageListMain.ImageStream")));
			this.ImageListMain.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// StatusBarMain
			// 
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Location = new System.Drawing.Point(0, 481);
			this.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
																							this.StatusPanelUser,
																							this.StatusPanelStatus,
																							this.StatusPanelIcon});
			this.ShowPanels = true;
			this.Size = new System.Drawing.Size(792, 18);
			this.SizingGrip = false;
			this.TabIndex = 16;
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelUser)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelStatus)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.StatusPanelIcon)).EndInit();
			this.PanelClick += new System.Windows.Forms.StatusBarPanelClickEventHandler(this.StatusBarMain_PanelClick);
			this.MouseLeave += new System.EventHandler(this.StatusBarMain_MouseLeave);

		}
		#endregion


		#region IMessageStatus Members

		/// <summary>
		/// Metohod for setting the status message
		/// </summary>
		/// <param name="Msg">The messageto show in status bar</param>
		/// <param name="KeepInHistory">Should the message be kept in history</param>
		public void SetStatusMessage(string Msg, bool KeepInHistory)
		{
			// Throws if StatusMessageHandler has not been set; the handler, not this bar, decides
			// what is shown and kept.
			this._StatusMessageHandler.SetStatusMessage(Msg, KeepInHistory);
		}

		/// <summary>
		/// Metohod for setting the status message, in this case the message
		/// gets kept in the message history
		/// </summary>
		/// <param name="Msg">The messageto show in status bar</param>
		public void SetStatusMessage(string Msg)
		{
			this.SetStatusMessage(Msg, true);
		}

		/// <summary>
		/// Method for returning a status message
		/// </summary>
		/// <returns>A string with the status message</returns>
		protected string StatusPanelLeftText()
		{
			return null;
		}

		/// <summary>
		/// Method for returning a status message
		/// </summary>
		/// <returns>A string with the status message</returns>
		protected string StatusPanelMiddelText()
		{
			return null;
		}

		/// <summary>
		/// Method for the actual setting of the status messages
		/// </summary>
		/// <param name="Message">The message</param>
		public virtual void SetStatusbarText(string Message)
		{
			this.Panels[1].Text = Message;
		}

		protected virtual Icon UserIcon
		{
			get
			{
				Bitmap b = null;
				b = (Bitmap)ImageListMain.Images[(int)enumImages.User];
				// Each read creates a new icon from a new handle, so repeated reads are not
				// cached.
				return Icon.FromHandle(b.GetHicon());
			}
		}

		/// <summary>
		/// Indicates that a network operation is taking place, blinks icon, shows on/off icon
		/// </summary>
		/// <param name="ShowNetworkActivity">Bool for the conditional setting of the status bar</param>
		public virtual void ShowNetwork(bool ShowNetworkActivity)
		{
			if (ShowNetworkActivity)
			{
				// Network activity may be reported from worker threads; the panel icon is only
				// changed on the thread that owns the control.
				if (this.InvokeRequired)
					this.Invoke(new SetStatusPanelIcon(this.OnSetStatusPanelIcon), new object[] { networkonIcon });
				else
					OnSetStatusPanelIcon(networkonIcon);
			}
			else
			{
				if (this.InvokeRequired)
					this.Invoke(new SetStatusPanelIcon(this.OnSetStatusPanelIcon), new object[] { networkoffIcon });
				else
					OnSetStatusPanelIcon(networkoffIcon);
			}
		}

		/// <summary>
		/// Method for choosing which status bar icon should be shown
		/// </summary>
		/// <param name="WorkOffline">Bool for the conditional setting of the status bar</param>
		public virtual void ShowOnlineStatusIcon(bool WorkOffline)
		{
			if (WorkOffline)
			{
				// Unlike ShowNetwork, this sets the icon directly, so it must be called on the UI
				// thread.
				StatusPanelIcon.Icon = offlineIcon;
				this.Panels[2].ToolTipText = "Offline";
			}
			else
			{
				StatusPanelIcon.Icon = onlineIcon;
				this.Panels[2].ToolTipText = "Online";
			}
		}

		private void OnSetStatusPanelIcon(Icon icon)
		{
			StatusPanelIcon.Icon = icon;
		}

		#endregion

		#region Status Bar event handling

		// Hides history
		private void HideHistory()
		{		
			// Closing is guarded by the flag so a second hide does nothing.
			if (HistoryIsVisible)
			{
				HistoryForm.Close();
				HistoryForm.Dispose();
				HistoryIsVisible = false;
			}
		}

		// Shows history
		private void ShowHistory()
		{			
			int Height = 0;
			Point P = new Point();

            int i;

			// Show
			HistoryForm = new Form();
			HistoryForm.FormBorderStyle = FormBorderStyle.None;
			HistoryForm.ShowInTaskbar = false;
			
			LB = new ListBox();
			HistoryForm.Controls.Add(LB);
			LB.Dock = DockStyle.Fill;
			LB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;

			HistoryForm.StartPosition = FormStartPosition.Manual;

			LB.Items.Clear();
			// Requires StatusMessageHandler to be set; the history is shown in the order the
			// handler returns it.
			ArrayList History = this._StatusMessageHandler.GetHistory();
			for (i = 0; i <= History.Count - 1; i++)
			{
				LB.Items.Add(History[i]);
			}

			// The popup is sized to fit every entry, e.g. 5 items of 13 pixels give 65 plus 2 for
			// the border, 67.
			Height = LB.ItemHeight * LB.Items.Count;
			Height += 2; // plus 2 for border
			HistoryForm.Height = Height;

			// The popup is placed above the bar, starting to the right of the user panel and as
			// wide as the status panel.
			P = this.PointToScreen(P);
			P.X = P.X + this.StatusPanelUser.Width;
			P.Y = P.Y - Height + 2;
			HistoryForm.Location = P;
			HistoryForm.Width = StatusPanelStatus.Width;

			HistoryForm.Show();
			HistoryIsVisible = true;
		}

		// Handles border clicks. 
		private void StatusBarMain_PanelClick(object sender, System.Windows.Forms.StatusBarPanelClickEventArgs e)
		{
			if (e.StatusBarPanel.Equals(this.StatusPanelUser))
			{
				if (this.ShowUserInfo != null) ShowUserInfo();
			}
			else if (e.StatusBarPanel.Equals(this.StatusPanelStatus))
			{
				if (HistoryIsVisible)
				{
					HideHistory();
				}
				else
				{
					ShowHistory();
				}
			}
		}

		private void StatusBarMain_MouseLeave(object sender, System.EventArgs e)
		{
			if (HistoryIsVisible)
			{
				// Mouse leave closes the popup without disposing it, unlike HideHistory.
				HistoryForm.Close();
				HistoryIsVisible = false;
			}
		}
		#endregion

		#region IStatusMessageListener Members

		/// <summary>
		/// Property for setting the status message handler (IStatusMessage interface)
		/// </summary>
		public IStatusMessageHandler StatusMessageHandler
		{
			set{	this._StatusMessageHandler = value;}
		}

		#endregion
	}
}
