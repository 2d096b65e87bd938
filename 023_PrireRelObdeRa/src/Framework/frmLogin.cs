/*
 * Shows a borderless login and splash window that checks the server configuration, signs the user
 * in either with username and password or through an identity-server token flow, and then preloads
 * shared data and modules while reporting progress. init subscribes validateLoginEnabled to
 * server-config changes, so every change re-enables the login button and shows or hides the
 * credential fields. The login click handler reads passwordLoginAllowed, set there, to pick its
 * sign-in path. Once signed in, it sets up the data managers, fills them in a fixed order, loads
 * modules and user configuration, and sets DialogResult to OK. Any failure leaves the form open
 * with a status message.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.ObdeRa.Config;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.Identity;
using PrireRel.Configuration;

namespace PrireRel.ObdeRa.Framework
{
	public class frmLogin : Form
	{
		static log4net.ILog log = log4net.LogManager.GetLogger(
			System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Everything before the last directory separator of the executable path, so "C:\app\x.exe"
		/// gives "C:\app".
		/// </summary>
		static string appPath = Application.ExecutablePath.Substring( 0, Application.ExecutablePath.LastIndexOf( System.IO.Path.DirectorySeparatorChar ) );

		private PrireRel.Controls.SmoothProgressBar smoothProgressBar1;
		private PrireRel.ObdeRa.Controls.Label labelStatus;
		private PictureBox pictureBoxLogo;
		internal PrireRel.ObdeRa.Controls.Label LabelLogin;
		private PrireRel.ObdeRa.Controls.Label labelTitle;
		private PrireRel.ObdeRa.Controls.Panel panelLogin;
		internal PrireRel.ObdeRa.Controls.Button buttonLogin;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;
		internal PrireRel.ObdeRa.Controls.Button buttonSettings;
		public PrireRel.ObdeRa.Controls.TextBox textBoxPassword;
		public PrireRel.ObdeRa.Controls.Label labelPassword;
		public PrireRel.ObdeRa.Controls.TextBox textBoxLogin;
		private PrireRel.ObdeRa.Controls.Panel panelBG;

		/// <summary>
		/// Set only by the auto-login constructor and cleared on the first activation, so the
		/// automatic click happens at most once.
		/// </summary>
		private bool autoLogin = false;

		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Written by validateLoginEnabled and read by the login handler to choose between the
		/// password path and the token path.
		/// </summary>
		bool passwordLoginAllowed = true;

		public frmLogin()
		{
			this.InitializeComponent();
			this.init();
		}

		/// <summary>
		/// Prefills the credentials and defers the login click to the first Activated event, when
		/// the form is on screen.
		/// </summary>
		public frmLogin( string autoLoginUsername, string autoLoginPassword )
			: this()
		{
			this.textBoxLogin.Text = autoLoginUsername;
			this.textBoxPassword.Text = autoLoginPassword;
			this.autoLogin = true;
			this.Activated += new EventHandler( frmLogin_Activated );
		}

		private void frmLogin_Activated( object sender, EventArgs e )
		{
			// Removing a new delegate instance works because delegates compare equal by target and
			// method, so later activations do not fire this handler again.
			this.Activated -= new EventHandler( frmLogin_Activated );
			if( this.autoLogin )
			{
				// Cleared before PerformClick, so the flag is already false if the click brings
				// the form back to Activated.
				autoLogin = false;
				this.buttonLogin.PerformClick();
			}
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing && ( components != null ) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		public void setTitle( string s )
		{
			this.labelTitle.Text = s;
			this.Text = "Login - " + s;
		}

		public void setStatus( string s )
		{
			this.labelStatus.Text = s;
		}

		/// <summary>
		/// The bar runs from 0 to 100. Update repaints right away because the loading steps run on
		/// the UI thread between calls. Any value of 100 or more closes the form.
		/// </summary>
		public void setProgress( string msg, int i )
		{
			this.labelStatus.Text = msg;
			this.smoothProgressBar1.Value = i;
			this.Update();
			if( i > 99 )
			{
				this.Close();
			}
		}

		public void setProgress( string msg )
		{
			this.labelStatus.Text = msg;
			this.Update();
		}

		public void init()
		{
			this.setTitle( "Renmeno Sund v" + Application.ProductVersion );
			smoothProgressBar1.Minimum = 0;
			smoothProgressBar1.Maximum = 100;

			// The login click is wired here rather than in InitializeComponent. A config change,
			// for example one saved from the settings dialog, re-runs validateLoginEnabled.
			this.buttonLogin.Click += new EventHandler( buttonInitializeAndLogin_Click );
			((ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID)).ConfigChangedEvent += new BaseConfig.ConfigChangedDelegate( validateLoginEnabled );
			validateLoginEnabled();
		}

		private void validateLoginEnabled()
		{
			// Disabled first, so an empty server URL leaves the button off.
			this.buttonLogin.Enabled = false;
			if(Configuration.Statics.TMCServerConfig.ServerURL.Equals("") )
			{
				this.setProgress( "Mangler server URL", 2 );
				this.buttonSettings.Select();
			}
			else
			{
				// When password login is off, only the login button stays visible and focusable.
				this.passwordLoginAllowed = Configuration.Statics.RenmenoCareApiConfig.AllowPasswordLogin;
				this.labelPassword.Visible = this.passwordLoginAllowed;
				this.LabelLogin.Visible = this.passwordLoginAllowed;
				this.textBoxLogin.Visible = this.passwordLoginAllowed;
				this.textBoxPassword.Visible = this.passwordLoginAllowed;
				
				this.buttonLogin.Enabled = true;
				this.setProgress( "Indtast brugernavn og kodeord", 5 );
				if (this.passwordLoginAllowed)
				{
					this.textBoxLogin.Select();
				}
				else
				{
					this.buttonLogin.Select();
				}
			}
		}

		#region Windows Form Designer generated code

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager( typeof( frmLogin ) );
			this.smoothProgressBar1 = new PrireRel.Controls.SmoothProgressBar();
			this.labelTitle = new PrireRel.ObdeRa.Controls.Label();
			this.labelStatus = new PrireRel.ObdeRa.Controls.Label();
			this.pictureBoxLogo = new System.Windows.Forms.PictureBox();
			this.textBoxLogin = new PrireRel.ObdeRa.Controls.TextBox();
			this.LabelLogin = new PrireRel.ObdeRa.Controls.Label();
			this.panelLogin = new PrireRel.ObdeRa.Controls.Panel();
			this.labelPassword = new PrireRel.ObdeRa.Controls.Label();
			this.buttonSettings = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.buttonLogin = new PrireRel.ObdeRa.Controls.Button();
			this.textBoxPassword = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelBG = new PrireRel.ObdeRa.Controls.Panel();
			((System.ComponentModel.ISupportInitialize)( this.pictureBoxLogo ) ).BeginInit();
			this.panelLogin.SuspendLayout();
			this.panelBG.SuspendLayout();
			this.SuspendLayout();
			// 
			// smoothProgressBar1
			// 
			this.smoothProgressBar1.BackColor = System.Drawing.Color.Transparent;
			this.smoothProgressBar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.smoothProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.smoothProgressBar1.DrawingMode = PrireRel.Controls.SmoothProgressBar.DrawingModes.Solid;
			this.smoothProgressBar1.Location = new System.Drawing.Point( 10, 76 );
			this.smoothProgressBar1.Maximum = 100;
			this.smoothProgressBar1.Minimum = 0;
			this.smoothProgressBar1.Name = "smoothProgressBar1";
			this.smoothProgressBar1.PercentageMode = PrireRel.Controls.SmoothProgressBar.PercentageDrawingMode.Horizontal;
			this.smoothProgressBar1.ProgressBarColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 89 ) ) ) ), ( (int)( ( (byte)( 216 ) ) ) ), ( (int)( ( (byte)( 128 ) ) ) ) );
			this.smoothProgressBar1.Size = new System.Drawing.Size( 300, 20 );
			this.smoothProgressBar1.Step = 1;
			this.smoothProgressBar1.TabIndex = 0;
			this.smoothProgressBar1.Value = 0;
			// 
			// labelTitle
			// 
			this.labelTitle.BackColor = System.Drawing.Color.Transparent;
			this.labelTitle.Location = new System.Drawing.Point( 10, 10 );
			this.labelTitle.Name = "labelTitle";
			this.labelTitle.Size = new System.Drawing.Size( 210, 40 );
			this.labelTitle.TabIndex = 1;
			// 
			// labelStatus
			// 
			this.labelStatus.BackColor = System.Drawing.Color.Transparent;
			this.labelStatus.Location = new System.Drawing.Point( 10, 54 );
			this.labelStatus.Name = "labelStatus";
			this.labelStatus.Size = new System.Drawing.Size( 210, 22 );
			this.labelStatus.TabIndex = 5;
			this.labelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// pictureBoxLogo
			// 
			this.pictureBoxLogo.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.pictureBoxLogo.BackColor = System.Drawing.Color.Transparent;
			this.pictureBoxLogo.Image = global::PrireRel.ObdeRa.Properties.Resources.sundlogo;
			this.pictureBoxLogo.Location = new System.Drawing.Point( 220, 8 );
			this.pictureBoxLogo.Name = "pictureBoxLogo";
			this.pictureBoxLogo.Size = new System.Drawing.Size( 100, 64 );
			this.pictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
			this.pictureBoxLogo.TabIndex = 6;
			this.pictureBoxLogo.TabStop = false;
			// 
			// textBoxLogin
			// 
			this.textBoxLogin.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left )
						| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.textBoxLogin.Font = new System.Drawing.Font( "Verdana", 7F );
			this.textBoxLogin.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 0 ) ) ) ), ( (int)( ( (byte)( 0 ) ) ) ), ( (int)( ( (byte)( 0 ) ) ) ) );
			this.textBoxLogin.Location = new System.Drawing.Point( 72, 5 );
			this.textBoxLogin.Name = "textBoxLogin";
			this.textBoxLogin.Size = new System.Drawing.Size( 228, 19 );
			this.textBoxLogin.TabIndex = 1;
			this.textBoxLogin.Enter += new System.EventHandler( this.textBoxLogin_Enter );
			// 
			// LabelLogin
			// 
			this.LabelLogin.BackColor = System.Drawing.Color.Transparent;
			this.LabelLogin.Font = new System.Drawing.Font( "Verdana", 7F );
			this.LabelLogin.ForeColor = System.Drawing.Color.Black;
			this.LabelLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelLogin.Location = new System.Drawing.Point( -2, 8 );
			this.LabelLogin.Name = "LabelLogin";
			this.LabelLogin.Size = new System.Drawing.Size( 64, 16 );
			this.LabelLogin.TabIndex = 8;
			this.LabelLogin.Text = "Brugernavn";
			// 
			// panelLogin
			// 
			this.panelLogin.Controls.Add( this.labelPassword );
			this.panelLogin.Controls.Add( this.buttonSettings );
			this.panelLogin.Controls.Add( this.buttonCancel );
			this.panelLogin.Controls.Add( this.buttonLogin );
			this.panelLogin.Controls.Add( this.LabelLogin );
			this.panelLogin.Controls.Add( this.textBoxLogin );
			this.panelLogin.Controls.Add( this.textBoxPassword );
			this.panelLogin.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelLogin.Location = new System.Drawing.Point( 10, 96 );
			this.panelLogin.Name = "panelLogin";
			this.panelLogin.Size = new System.Drawing.Size( 300, 80 );
			this.panelLogin.TabIndex = 10;
			// 
			// labelPassword
			// 
			this.labelPassword.BackColor = System.Drawing.Color.Transparent;
			this.labelPassword.Font = new System.Drawing.Font( "Verdana", 7F );
			this.labelPassword.ForeColor = System.Drawing.Color.Black;
			this.labelPassword.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPassword.Location = new System.Drawing.Point( -2, 32 );
			this.labelPassword.Name = "labelPassword";
			this.labelPassword.Size = new System.Drawing.Size( 64, 16 );
			this.labelPassword.TabIndex = 9;
			this.labelPassword.Text = "Kodeord";
			// 
			// buttonSettings
			// 
			this.buttonSettings.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.buttonSettings.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 230 ) ) ) ), ( (int)( ( (byte)( 248 ) ) ) ), ( (int)( ( (byte)( 227 ) ) ) ) );
			this.buttonSettings.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSettings.Location = new System.Drawing.Point( 72, 56 );
			this.buttonSettings.Name = "buttonSettings";
			this.buttonSettings.Size = new System.Drawing.Size( 72, 20 );
			this.buttonSettings.TabIndex = 3;
			this.buttonSettings.Text = "&Indstillinger";
			this.buttonSettings.UseVisualStyleBackColor = false;
			this.buttonSettings.Click += new System.EventHandler( this.buttonSettings_Click );
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 230 ) ) ) ), ( (int)( ( (byte)( 248 ) ) ) ), ( (int)( ( (byte)( 227 ) ) ) ) );
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point( 150, 56 );
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size( 72, 20 );
			this.buttonCancel.TabIndex = 4;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// buttonLogin
			// 
			this.buttonLogin.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.buttonLogin.BackColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 230 ) ) ) ), ( (int)( ( (byte)( 248 ) ) ) ), ( (int)( ( (byte)( 227 ) ) ) ) );
			this.buttonLogin.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonLogin.Location = new System.Drawing.Point( 227, 56 );
			this.buttonLogin.Name = "buttonLogin";
			this.buttonLogin.Size = new System.Drawing.Size( 72, 20 );
			this.buttonLogin.TabIndex = 5;
			this.buttonLogin.Text = "&Log ind";
			this.buttonLogin.UseVisualStyleBackColor = false;
			// 
			// textBoxPassword
			// 
			this.textBoxPassword.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left )
						| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.textBoxPassword.Font = new System.Drawing.Font( "Verdana", 7F );
			this.textBoxPassword.ForeColor = System.Drawing.Color.FromArgb( ( (int)( ( (byte)( 0 ) ) ) ), ( (int)( ( (byte)( 0 ) ) ) ), ( (int)( ( (byte)( 0 ) ) ) ) );
			this.textBoxPassword.Location = new System.Drawing.Point( 72, 29 );
			this.textBoxPassword.Name = "textBoxPassword";
			this.textBoxPassword.PasswordChar = '*';
			this.textBoxPassword.Size = new System.Drawing.Size( 228, 19 );
			this.textBoxPassword.TabIndex = 2;
			this.textBoxPassword.Enter += new System.EventHandler( this.textBoxPassword_Enter );
			// 
			// panelBG
			// 
			this.panelBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelBG.Controls.Add( this.pictureBoxLogo );
			this.panelBG.Controls.Add( this.labelStatus );
			this.panelBG.Controls.Add( this.smoothProgressBar1 );
			this.panelBG.Controls.Add( this.labelTitle );
			this.panelBG.Controls.Add( this.panelLogin );
			this.panelBG.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelBG.Location = new System.Drawing.Point( 0, 0 );
			this.panelBG.Name = "panelBG";
			this.panelBG.Padding = new System.Windows.Forms.Padding( 10, 10, 10, 1 );
			this.panelBG.Size = new System.Drawing.Size( 320, 177 );
			this.panelBG.TabIndex = 11;
			// 
			// frmLogin
			// 
			this.AcceptButton = this.buttonLogin;
			this.AutoScaleBaseSize = new System.Drawing.Size( 5, 13 );
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size( 320, 177 );
			this.ControlBox = false;
			this.Controls.Add( this.panelBG );
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
			this.Icon = ( (System.Drawing.Icon)( resources.GetObject( "$this.Icon" ) ) );
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmLogin";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "ObdeRa - Login";
			( (System.ComponentModel.ISupportInitialize)( this.pictureBoxLogo ) ).EndInit();
			this.panelLogin.ResumeLayout( false );
			this.panelLogin.PerformLayout();
			this.panelBG.ResumeLayout( false );
			this.ResumeLayout( false );
		}
		#endregion

		private async void buttonInitializeAndLogin_Click( object sender, EventArgs e )
		{
			// Reset on each attempt so that every early return below keeps the dialog open.
			this.DialogResult = DialogResult.None;
			if (this.passwordLoginAllowed)
			{
				if( this.textBoxLogin.Text.Trim().Equals( "" ) )
				{
					this.setProgress( "Mangler brugernavn", 5 );
					this.textBoxLogin.Select();
					return;
				}
				if( this.textBoxPassword.Text.Trim().Equals( "" ) )
				{
					this.setProgress( "Mangler kodeord", 5 );
					this.textBoxPassword.Select();
					return;
				}
				string ServerName = "serveren";
				try
				{
					ServerName = Configuration.Statics.TMCServerConfig.ServerURL;
					int idx1 = ServerName.IndexOf( "://" ) + 3;
					int idx2 = ServerName.IndexOf( "/", idx1 );
					ServerName = ServerName.Substring( idx1, ( idx2 - idx1 ) );
					if( ServerName.IndexOf( ":" ) > -1 )
					{
						ServerName = ServerName.Substring( 0, ServerName.IndexOf( ":" ) ) + " på port " + ServerName.Substring( ServerName.IndexOf( ":" ) + 1 );
					}
				}
				catch { }
				this.setProgress( "Opretter forbindelse til " + ServerName, 10 );
				try
				{
					// A failed login is expected to throw, and its message becomes the status. The
					// password is cleared and focus goes back to the username.
					PrireRel.Framework.Statics.TMCUser.Login( this.textBoxLogin.Text, this.textBoxPassword.Text );
				}
				catch( Exception ex )
				{
					this.setProgress( ex.Message, 5 );
					this.textBoxPassword.Clear();
					this.textBoxLogin.Select();
					return;
				}
			}
			else
			{
				try
				{
					var idClient = new IdentityClient(Configuration.Statics.RenmenoCareApiConfig.IdentityServerUrl,"WinClient","String","openid RenmenoCareApi");
					// Awaited, so the UI thread stays free during the external login.
					AuthData authData = await idClient.LoginAsync();

					// A null authData or a blank access token stops here without touching the
					// current user.
					if (string.IsNullOrWhiteSpace(authData?.AccessToken))
					{
						this.setProgress("Invalid authData ", 5);
						return;
					}

					this.setProgress("Logger på...", 10);
				
					// A fresh User replaces the shared one before the token sign-in fills it.
					PrireRel.Framework.Statics.TMCUser = new User();
					PrireRel.Framework.Statics.TMCUser.LoginWithToken(authData);
				}
				catch (Exception ex)
				{
					this.setProgress(ex.Message, 5);
					return;
				}
			}

			try
			{
				log.Debug( "user id = " + PrireRel.Framework.Statics.TMCUser.UserId );
				log.Debug( "user loginname = " + PrireRel.Framework.Statics.TMCUser.UserName );
				log.Debug( "user fullname = " + PrireRel.Framework.Statics.TMCUser.Name );

				this.setProgress( "Forbindelse oprettet", 15 );

				string progressPrefix = "Henter generelle data - ";

				this.setProgress( "Opsætter databehandlere", 20 );
				// Runs before the loads below, which read the managers from DataManagerFactory.
				UtilityFunctions.setupDataManagerFactory();

				// Each reference list loads in turn, and the bar advances by 2 from 40 to 60.
				this.setProgress( progressPrefix + "kommuner", 40 );
				DataManagerFactory.countyDataManager.GetDataList(); ;
				this.setProgress( progressPrefix + "personer", 42 );
				DataManagerFactory.personDataManager.GetDataList();
				this.setProgress( progressPrefix + "institutioner", 44 );
				DataManagerFactory.institutionDataManager.GetDataList();
				this.setProgress( progressPrefix + "distrikter", 46 );
				DataManagerFactory.districtDataManager.GetDataList();
				this.setProgress( progressPrefix + "lokalområder", 48 );
				DataManagerFactory.localAreaDataManager.GetDataList();
				this.setProgress( progressPrefix + "aktivitetstyper", 50 );
				DataManagerFactory.activityTypeDataManager.GetDataList();
				this.setProgress( progressPrefix + "klasser", 52 );
				DataManagerFactory.classDataManager.GetDataList();
				this.setProgress( progressPrefix + "lande", 54 );
				DataManagerFactory.countryDataManager.GetDataList();
				this.setProgress( progressPrefix + "sprog", 56 );
				DataManagerFactory.languageDataManager.GetDataList();
				this.setProgress( progressPrefix + "postnumre", 58 );
				DataManagerFactory.zipDataManager.GetDataList();
				this.setProgress( progressPrefix + "hjælpetekster", 60 );
				DataManagerFactory.HelpTextDataManager.GetDataList();

				this.setProgress( "Henter funktioner", 65 );
				// Subscribed only for the length of Load, so each loaded module reports "Indlæser
				// modul" at 60, which moves the bar back from 65.
				ModuleManager.ModuleAdded += new ModuleManager.ModuleAddedDelegate( ModuleManager_ModuleAdded );
				ModuleManager.Load( new string[] { "PrireRel.ObdeRa*.dll", "PrireRel.ObdeRa.Print.dll" }  );
				ModuleManager.ModuleAdded -= new ModuleManager.ModuleAddedDelegate( ModuleManager_ModuleAdded );

				this.setProgress( "Henter bruger konfiguration", 70 );
				((PrireRel.ObdeRa.Config.UserConfiguration)Configuration.Statics.TMCListViewConfigProvider).load();

				this.setProgress( "Starter brugergrænsefladen", 90 );
				// Reaching 100 makes setProgress call Close before the result is set below.
				this.setProgress( "", 100 );
				
				log.Debug( "all ok, returning from splash/login screen." );
				this.DialogResult = DialogResult.OK;
			}
			catch( Exception exc )
			{
				// Details go only to the log, and the user sees a generic message while the form
				// stays open.
				log.Error( exc.Message );
				log.Error( exc.StackTrace );
				this.setProgress( "Der opstod en fejl.", 5 );
			}
		}

		/// <summary>
		/// Builds a modal one-line text prompt and returns whatever the box holds when the dialog
		/// closes, even if it was closed without OK.
		/// </summary>
		private static string tempInput( string title, string defaultInput )
		{
			var entry = new Form();
			var textbox = new PrireRel.ObdeRa.Controls.TextBox();
			var button = new PrireRel.ObdeRa.Controls.Button();

			entry.Controls.Add( textbox );
			textbox.Dock = DockStyle.Fill;
			entry.Controls.Add( button );
			button.Text = "&OK";
			button.Width = 30;
			button.DialogResult = DialogResult.OK;
			entry.AcceptButton = button;
			entry.MinimizeBox = false;
			entry.MaximizeBox = false;
			button.Dock = DockStyle.Right;
			entry.BackColor = Color.White;
			entry.Text = title;
			entry.Height = 50;
			entry.Width = 500;
			entry.TopMost = true;
			entry.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			entry.StartPosition = FormStartPosition.CenterScreen;

			textbox.Text = defaultInput;

			entry.ShowDialog();
			return textbox.Text;
		}

		private void buttonSettings_Click( object sender, EventArgs e )
		{
			// Shown modally over the login form. Saved server changes come back through the
			// ConfigChangedEvent subscribed in init.
			frmServerConfig frmsrvconfig = new frmServerConfig();
			frmsrvconfig.ShowDialog( this );
		}

		private void ModuleManager_ModuleAdded( IModule module )
		{
			this.setProgress( "Indlæser modul " + module.ID, 60 );
		}

		private void textBoxLogin_Enter( object sender, EventArgs e )
		{
			// Selecting all on entry lets typing replace a prefilled value.
			this.textBoxLogin.SelectAll();
		}

		private void textBoxPassword_Enter( object sender, EventArgs e )
		{
			this.textBoxPassword.SelectAll();
		}
	};
};
