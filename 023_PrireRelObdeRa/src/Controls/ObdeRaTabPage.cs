/*
 * A tab page with a coloured title bar above a panel that holds the page's content. The
 * constructor docks a title panel at the top with a full-size label inside it. It then adds a fill
 * panel and brings it to the front, so that it takes the space below the title. TitleText and
 * IsTitleAllCaps decide the label's text and visibility, and the gap properties resize the title
 * panel through setTitleBarSize. Content goes in through addUserControl or ClientViewPort, not
 * through the page's own Controls.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.ObdeRa.Controls
{
    public class ObdeRaTabPage : TabPage
    {


        System.Windows.Forms.Label _lblTitleLabel;

        bool _boolTitleAllCaps;
        

        int _intAboveTitleGap;
        int _intBelowTitleGap;
        int _intTitleHeight;

        string _strTitleText;


        Panel _pnlContainer;
        Panel _pnlTitle;

        public ObdeRaTabPage()
        {
            this.BackColor = Color.White;

            // All three heights start at 16, so the title panel is first 16 + 16 + 16 = 48 pixels
            // tall.
            _intAboveTitleGap = _intBelowTitleGap = _intTitleHeight = 16;

            _pnlTitle = new Panel();
            // setTitleBarSize only touches _pnlTitle and the three height fields, so it can run
            // before the label exists.
            setTitleBarSize();
            _pnlTitle.Dock = DockStyle.Top;
            
            _lblTitleLabel = new System.Windows.Forms.Label();
            _lblTitleLabel.Dock = DockStyle.Fill;
            _lblTitleLabel.BackColor = Color.FromArgb(115, 204, 188);
            _lblTitleLabel.ForeColor = Color.White;
            _lblTitleLabel.Height = _intTitleHeight;
            _lblTitleLabel.Font = new Font("Verdana", 8.25f, FontStyle.Bold);

            _pnlTitle.Controls.Add(_lblTitleLabel);
            this.Controls.Add(_pnlTitle);
            _pnlContainer = new Panel();
            _pnlContainer.Dock = DockStyle.Fill;
            this.Controls.Add(_pnlContainer);
            // WinForms docks controls from the back of the z-order to the front. Bringing the fill
            // panel to the front makes it dock last, so it fills the space left below the
            // top-docked title instead of sitting underneath it.
            _pnlContainer.BringToFront();

            // Setting this runs TitleText with the title still null, which hides the label. A page
            // built with the parameterless constructor therefore shows an empty gap until a title
            // is assigned.
            IsTitleAllCaps = true;
        }
        
        public ObdeRaTabPage(string text)
            : this()
        {
            this.Text = text;
            // The tab caption and the title start out the same. The three-argument constructor
            // replaces the title afterwards.
            this.TitleText = text;
        }


        public ObdeRaTabPage(string text, UserControl uc)
            : this(text)
        {
            addUserControl(uc);
        }

        public ObdeRaTabPage(string text, string title, UserControl uc)
            : this(text, uc)
        {
            this.TitleText = title;
        }
        public override string Text
        {
            get
            {
                return base.Text;
            }
            set
            {
                base.Text = value;
            }
        }

        public string TitleText
        {
            get
            {
                return _strTitleText;
            }
            set
            {
                _strTitleText = value;

                // A null title hides only the label. The title panel keeps its height, so the
                // coloured bar disappears but the space remains. An empty string shows an empty
                // coloured bar instead.
                if (_strTitleText == null)
                {
                    IsTitleVisible = false;
                    return;
                }
                else
                {
                    IsTitleVisible = true;
                }

                if (_boolTitleAllCaps)
                {
                    // The two leading spaces indent the text inside the bar. For example, "Notes"
                    // shows as "  NOTES". The field keeps the original case, so switching
                    // IsTitleAllCaps off later can restore it.
                    _lblTitleLabel.Text = "  " + _strTitleText.ToUpper();
                }
                else
                {
                    _lblTitleLabel.Text = "  " + _strTitleText;
                }
            }
        }

        public bool IsTitleVisible
        {
            get
            {
                return _lblTitleLabel.Visible;
            }
            set
            {
                _lblTitleLabel.Visible = value;
            }
        }

        public bool IsTitleAllCaps
        {
            get
            {
                return _boolTitleAllCaps;
            }
            set
            {
                _boolTitleAllCaps = value;
                // Assigning the stored title again makes the label's text follow the new setting
                // right away.
                TitleText = _strTitleText;
            }
        }

        public int AboveTitleGap
        {
            get
            {
                return _intAboveTitleGap;
            }
            set
            {
                // The panel is resized only when the value actually changes.
                if (_intAboveTitleGap != value)
                {
                    _intAboveTitleGap = value;
                    setTitleBarSize();
                }
            }
        }

        public int BelowTitleGap
        {
            get
            {
                return _intBelowTitleGap;
            }
            set
            {
                if (_intBelowTitleGap != value)
                {
                    _intBelowTitleGap = value;
                    setTitleBarSize();
                }
            }
        }

        public ScrollableControl ClientViewPort
        {
            get
            {
                return _pnlContainer;
            }
        }

        private void setTitleBarSize()
        {
            // The docking padding pushes the fill-docked label into the middle band. For example,
            // with AboveTitleGap set to 10, the panel is 10 + 16 + 16 = 42 pixels tall and the
            // label starts 10 pixels down.
            _pnlTitle.Height = _intAboveTitleGap + _intBelowTitleGap + _intTitleHeight;

            _pnlTitle.DockPadding.Top = _intAboveTitleGap;
            _pnlTitle.DockPadding.Bottom = _intBelowTitleGap;
        }

        /// <summary>
        /// Each added control fills the container and is brought to the front. Adding several
        /// controls stacks them, and the last one added covers the others.
        /// </summary>
        public void addUserControl(UserControl uc)
        {
            uc.Dock = DockStyle.Fill;
            _pnlContainer.Controls.Add(uc);
            uc.BringToFront();
        }
    }
}
