using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework.ContextWrappers.SystemContext
{
	/// <summary>
	/// Summary description for SystemContextWrapperUI.
	/// </summary>
    public partial class SystemContextWrapperUI : ContextWrapperWindowBase
	{
		private PrireRel.Controls.Panel panelViewPort;
		private PrireRel.Controls.Panel panelButtons;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
        private const int CONST_BUTTON_GAP = 10;
        private const int CONST_BUTTON_RIGHT_MARGIN = 16;
        private const int CONST_BUTTON_TOP = 10;
        private const int CONST_BUTTON_WIDTH = 72;

    
		#region Designer generated methods

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) 
		{
			if( disposing && (components != null) ) 
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}
		

		/// <summary>
		/// Display this control inside the viewport, by wrapping the control in the basic
		/// system wrapper control.
		/// Replaces the controls currently displayed in the viewport with this control.
		/// </summary>
		public void displayInViewport(System.Windows.Forms.UserControl mainControl) 
		{
			panelViewPort.Controls.Clear();
			panelViewPort.Controls.Add(mainControl);
		}

	
		
		
		/// <summary>
		/// Property demanded by SystemContextWrapper Interface
		/// </summary>
		public string WindowTitle 
		{
			get
			{
                return Text;
			}
			set
			{
				this.Text = value;
			}
		}

		#endregion

		#region UIP Menu Buttons

		private PrireRel.CybeTor.Controls.TSMenuItemButton
            _tsmibClose = null,
            _tsmibAccept = null,
            _tsmibApply = null;


        private ICommand _cmdAccept = null, _cmdCancel = null, _cmdApply = null;


        /// <summary>
        /// Use this Property to set the MenuItem which, if present, be shown as the 'Ok/Accept' button
        /// </summary>
        public ICommand MenuItemAccept
        {
            set
            {
                _cmdAccept = value;

                if (_cmdAccept != null)
                    _tsmibAccept = new PrireRel.CybeTor.Controls.TSMenuItemButton(_cmdAccept);
                else
                    _tsmibAccept = null;
            }
            get { return _cmdAccept; }
        }

        /// <summary>
        /// Use this Property to set the MenuItem which, if present, be shown as the 'Cancel/Close' button
        /// </summary>
        public ICommand MenuItemClose
        {
            set
            {
                _cmdCancel = value;

                if (_cmdCancel != null)
                    _tsmibClose = new PrireRel.CybeTor.Controls.TSMenuItemButton(_cmdCancel);
                else
                    _tsmibClose = null;
            }
            get { return _cmdCancel; }
        }

        /// <summary>
        /// Use this Property to set the MenuItem which, if present, be shown as the 'Apply' button
        /// </summary>
        public ICommand MenuItemApply
        {
            set
            {
                _cmdApply = value;

                if (_cmdApply != null)
                    _tsmibApply = new PrireRel.CybeTor.Controls.TSMenuItemButton(_cmdApply);
                else
                    _tsmibApply = null;
            }
            get { return _cmdApply; }
        }


		#endregion

        /// <summary>
        /// Display the three standard UIP buttons (Done/Close/Apply). Must be called once before showing form.
        /// </summary>
        public void displayButtons()
        {
            if (_tsmibAccept != null)
            {
                panelButtons.Controls.Add(_tsmibAccept);
                _tsmibAccept.Top = CONST_BUTTON_TOP;
                _tsmibAccept.Width = CONST_BUTTON_WIDTH;
                _tsmibAccept.Left = _intLastButtonLeft - _tsmibAccept.Width - CONST_BUTTON_RIGHT_MARGIN;
                _tsmibAccept.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
                _tsmibAccept.Text = local_rm.GetString("acceptButtonText");
                _intLastButtonLeft = _tsmibAccept.Left;

                AcceptButton = _tsmibAccept;

                _intButtonCount++;

            }

            if (_tsmibApply != null)

            {
                panelButtons.Controls.Add(_tsmibApply);
                _tsmibApply.Top = CONST_BUTTON_TOP;
                _tsmibApply.Width = CONST_BUTTON_WIDTH;
                _tsmibApply.Left = _intLastButtonLeft - _tsmibApply.Width - CONST_BUTTON_GAP;
                _tsmibApply.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
                _tsmibApply.Text = local_rm.GetString("applyButtonText");
                _intLastButtonLeft = _tsmibApply.Left;

                _intButtonCount++;
            }

            if (_tsmibClose != null)
            {
                panelButtons.Controls.Add(_tsmibClose);
                _tsmibClose.Top = CONST_BUTTON_TOP;
                _tsmibClose.Width = CONST_BUTTON_WIDTH;
                _tsmibClose.Left = _intLastButtonLeft - _tsmibClose.Width - CONST_BUTTON_GAP;
                _tsmibClose.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
                _tsmibClose.Text = local_rm.GetString("closeButtonText");
                _intLastButtonLeft = _tsmibClose.Left;

                _intButtonCount++;
            }

            foreach (PrireRel.CybeTor.Controls.TSMenuItemButton tsmib in _arrButtons)
            {
                panelButtons.Controls.Add(tsmib);
                tsmib.Top = CONST_BUTTON_TOP;
                tsmib.Width = CONST_BUTTON_WIDTH;
                tsmib.Left = _intLastButtonLeft - tsmib.Width - CONST_BUTTON_GAP;
                tsmib.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
                _intLastButtonLeft = tsmib.Left;
                _intButtonCount++;
            }
        }
        private int _intLastButtonLeft;
        private int _intButtonCount;

        #region ShowButtonsPanel

        /// <summary>
        /// Get and set whether to show buttons panel
        /// </summary>
        public bool ShowButtonsPanel
        {
            get
            {
                return _boolShowButtons;
            }
            set
            {
                _boolShowButtons = value;
                panelButtons.Visible = _boolShowButtons;
            }
        }

        private bool _boolShowButtons;

        #endregion

        #region SetFormSize

        /// <summary>
        /// Set form size and limits
        /// </summary>
        /// <param name="def">Default client size</param>
        /// <param name="min">Minimum client size</param>
        /// <param name="max">Maximum client size</param>
        public void SetFormSize(System.Drawing.Size def, System.Drawing.Size min, System.Drawing.Size max)
        {
            int
                wdthClient, wdthButtons, hghtClient;
            System.Drawing.Size
                sizeClient;

            this.SuspendLayout();

            FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable;


            // setting minimum size
            if (!min.IsEmpty)
            {
                sizeClient = new System.Drawing.Size();
                wdthClient = (min.Width + 10);
                sizeClient.Width = wdthClient;


                hghtClient = min.Height;
                if (ShowButtonsPanel == true)
                {
                    hghtClient += panelButtons.Height;
                }
                sizeClient.Height = hghtClient;

                ClientSize = sizeClient;
                MinimumSize = Size;
            }

            // setting maximum size
            if (!max.IsEmpty)
            {
                sizeClient = new System.Drawing.Size();
                wdthClient = (max.Width + 10);
                sizeClient.Width = wdthClient;


                hghtClient = max.Height;
                if (ShowButtonsPanel == true)
                {
                    hghtClient += panelButtons.Height;
                }
                sizeClient.Height = hghtClient;


                ClientSize = sizeClient;
                MaximumSize = Size;
            }

            // Forcing def size
            sizeClient = new System.Drawing.Size();
            wdthClient = (def.Width + 10);
            wdthButtons =
                (CONST_BUTTON_WIDTH * _intButtonCount) +
                (CONST_BUTTON_GAP * (_intButtonCount + 1));

            sizeClient.Width = (wdthButtons > wdthClient) ? wdthButtons : wdthClient;

            hghtClient = def.Height;
            if (ShowButtonsPanel == true)
            {
                hghtClient += panelButtons.Height;
            }
            sizeClient.Height = hghtClient;

            ClientSize = sizeClient;
            MaximumSize = new System.Drawing.Size(8000, 8000);

            ResumeLayout();
        }
        private System.Resources.ResourceManager local_rm = null;

        #endregion
        private System.Collections.ArrayList _arrButtons;

        /// <summary>
        /// Constructor with basic init
        /// </summary>
        public SystemContextWrapperUI()
        {
            // Required for Windows Forms designer support
            InitializeComponent();

            local_rm = new System.Resources.ResourceManager(typeof(SystemContextWrapperUI));

            _arrButtons = new System.Collections.ArrayList();
            _intLastButtonLeft = panelButtons.ClientRectangle.Width;
            _intButtonCount = 0;
        }

        public void AddDynamicMenuButton( ICommand cmd)
        {
            if (cmd != null )
            {
                _arrButtons.Add(new  PrireRel.CybeTor.Controls.TSMenuItemButton(cmd));
                
            }
        }

    }

}
