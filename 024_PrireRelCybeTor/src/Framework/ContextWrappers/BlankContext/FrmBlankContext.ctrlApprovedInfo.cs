/*
 * A WinForms user control that shows approval details as one 760×40 strip: an "INFO" label docked
 * on the left and a content panel of five bordered cells. Each cell has a caption label above a
 * value label. Five string properties each keep their value in a backing field and copy it into
 * the matching value label. The constructor builds the layout, then calls Clear, which replaces
 * the text set in InitializeComponent with empty strings.
 */
namespace PrireRel.CybeTor.Framework.ContextWrappers.BlankContext {
    #region Using Directives


    using PrireRel.Controls;

    #endregion

    public class ctrlApprovedInfo : System.Windows.Forms.UserControl {

        #region Private Control Members
        
        private Label labelINFO;
        private Panel panelInfoContent;
        private Label labelApprovedDate;
        private Label labelBehandler;
        private Label labelComments;
        private Label labelApprovedBy;
        private Panel panelComments;
        private Panel panelCorrectedDate;
        private Panel panelBehandler;
        private Panel panelApprovedDate;
        private Panel panelApprovedBy;
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// The getters return these fields, not the label text, so a value label's Text only
        /// mirrors the last value set through its property.
        /// </summary>
        private string _strComments;
        private string _strBehandler;
        private string _strApprovedBy;
        private string _strCorrectedDate;
        private string _strApprovedDate;
        private Label labelCorrectedDate;
        private Label labelInfoApprovedBy;
        private Label labelInfoApprovedDate;
        private Label labelInfoBehandler;
        private Label labelInfoCorrectedDate;
        private Label labelInfoComments;
        
        #endregion

        #region Public Control ACtions

        public ctrlApprovedInfo() {
            // This must run before Clear, because the property setters write to labels that are
            // still null until InitializeComponent creates them.
            InitializeComponent();
            Clear();
            // Both comment labels are hidden, so panelComments, which is docked Fill, shows as an
            // empty bordered cell. Setting Comments still stores the value and sets the label
            // text, but nothing appears until the labels are made visible again.
            this.labelComments.Visible = false;
            this.labelInfoComments.Visible = false;
        }

        public string Comments {
            get { return _strComments; }
            set {
                _strComments = value;
                this.labelInfoComments.Text = _strComments;
            }
        }

        public string Behandler {
            get { return _strBehandler; }
            set {
                _strBehandler = value;
                this.labelInfoBehandler.Text = _strBehandler;
            }
        }

        public string ApprovedBy {
            get { return _strApprovedBy; }
            set {
                _strApprovedBy = value;
                this.labelInfoApprovedBy.Text = _strApprovedBy;
            }
        }

        public string CorrectedDate {
            get { return _strCorrectedDate; }
            set {
                _strCorrectedDate = value;
                this.labelInfoCorrectedDate.Text = _strCorrectedDate;
            }
        }

        public string ApprovedDate {
            get { return _strApprovedDate; }
            set {
                _strApprovedDate = value;
                this.labelInfoApprovedDate.Text = _strApprovedDate;
            }
        }
        
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing ) {
            // The guard means disposal still works when no designer components were added to the
            // container.
            if( disposing && components != null ) {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        /// <summary>
        /// Clear assigns through the properties rather than the fields, so fields and labels stay
        /// in step. After it runs, every getter returns "" rather than null.
        /// </summary>
        public void Clear() {
            Comments = "";
            ApprovedBy = "";
            ApprovedDate = "";
            Behandler = "";
            CorrectedDate = "";
        }
        #endregion

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.labelINFO = new PrireRel.Controls.Label();
            this.panelInfoContent = new PrireRel.Controls.Panel();
            this.panelComments = new PrireRel.Controls.Panel();
            this.labelComments = new PrireRel.Controls.Label();
            this.labelInfoComments = new PrireRel.Controls.Label();
            this.panelCorrectedDate = new PrireRel.Controls.Panel();
            this.labelCorrectedDate = new PrireRel.Controls.Label();
            this.labelInfoCorrectedDate = new PrireRel.Controls.Label();
            this.panelBehandler = new PrireRel.Controls.Panel();
            this.labelBehandler = new PrireRel.Controls.Label();
            this.labelInfoBehandler = new PrireRel.Controls.Label();
            this.panelApprovedDate = new PrireRel.Controls.Panel();
            this.labelApprovedDate = new PrireRel.Controls.Label();
            this.labelInfoApprovedDate = new PrireRel.Controls.Label();
            this.panelApprovedBy = new PrireRel.Controls.Panel();
            this.labelApprovedBy = new PrireRel.Controls.Label();
            this.labelInfoApprovedBy = new PrireRel.Controls.Label();
            this.panelInfoContent.SuspendLayout();
            this.panelComments.SuspendLayout();
            this.panelCorrectedDate.SuspendLayout();
            this.panelBehandler.SuspendLayout();
            this.panelApprovedDate.SuspendLayout();
            this.panelApprovedBy.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelINFO
            // 
            this.labelINFO.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelINFO.Dock = System.Windows.Forms.DockStyle.Left;
            this.labelINFO.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelINFO.ForeColor = System.Drawing.Color.White;
            this.labelINFO.Location = new System.Drawing.Point(0, 0);
            this.labelINFO.Name = "labelINFO";
            this.labelINFO.Size = new System.Drawing.Size(80, 40);
            this.labelINFO.TabIndex = 0;
            this.labelINFO.Text = "INFO";
            this.labelINFO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelInfoContent
            // 
            this.panelInfoContent.Controls.Add(this.panelComments);
            this.panelInfoContent.Controls.Add(this.panelCorrectedDate);
            this.panelInfoContent.Controls.Add(this.panelBehandler);
            this.panelInfoContent.Controls.Add(this.panelApprovedDate);
            this.panelInfoContent.Controls.Add(this.panelApprovedBy);
            this.panelInfoContent.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelInfoContent.Location = new System.Drawing.Point(80, 0);
            this.panelInfoContent.Name = "panelInfoContent";
            this.panelInfoContent.Size = new System.Drawing.Size(680, 40);
            this.panelInfoContent.TabIndex = 1;
            // 
            // panelComments
            // 
            this.panelComments.AutoSize = true;
            this.panelComments.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelComments.Controls.Add(this.labelComments);
            this.panelComments.Controls.Add(this.labelInfoComments);
            this.panelComments.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelComments.Location = new System.Drawing.Point(0, 0);
            this.panelComments.MinimumSize = new System.Drawing.Size(72, 40);
            this.panelComments.Name = "panelComments";
            this.panelComments.Size = new System.Drawing.Size(284, 40);
            this.panelComments.TabIndex = 0;
            // 
            // labelComments
            // 
            this.labelComments.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(239)))), ((int)(((byte)(255)))));
            this.labelComments.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelComments.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(65)))), ((int)(((byte)(137)))));
            this.labelComments.Location = new System.Drawing.Point(0, 0);
            this.labelComments.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelComments.Name = "labelComments";
            this.labelComments.Size = new System.Drawing.Size(284, 20);
            this.labelComments.TabIndex = 4;
            this.labelComments.Text = "Kommentar";
            this.labelComments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelInfoComments
            // 
            this.labelInfoComments.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
            this.labelInfoComments.AutoEllipsis = true;
            this.labelInfoComments.BackColor = System.Drawing.Color.Transparent;
            this.labelInfoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInfoComments.Location = new System.Drawing.Point(0, 20);
            this.labelInfoComments.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelInfoComments.Name = "labelInfoComments";
            this.labelInfoComments.Size = new System.Drawing.Size(278, 20);
            this.labelInfoComments.TabIndex = 11;
            this.labelInfoComments.Text = "Lorem ipsum dolor sit amet, consectetur adipiscing elit. Mauris nunc odio, porta s" +
    "it amet malesuada sit amet, porta eu metus. In et luctus massa. Fusce vel viverra" +
    " magna.";
            this.labelInfoComments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelCorrectedDate
            // 
            this.panelCorrectedDate.AutoSize = true;
            this.panelCorrectedDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelCorrectedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelCorrectedDate.Controls.Add(this.labelCorrectedDate);
            this.panelCorrectedDate.Controls.Add(this.labelInfoCorrectedDate);
            this.panelCorrectedDate.Dock = System.Windows.Forms.DockStyle.Right;
            this.panelCorrectedDate.Location = new System.Drawing.Point(284, 0);
            this.panelCorrectedDate.MinimumSize = new System.Drawing.Size(72, 40);
            this.panelCorrectedDate.Name = "panelCorrectedDate";
            this.panelCorrectedDate.Size = new System.Drawing.Size(98, 40);
            this.panelCorrectedDate.TabIndex = 0;
            // 
            // labelCorrectedDate
            // 
            this.labelCorrectedDate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(239)))), ((int)(((byte)(255)))));
            this.labelCorrectedDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelCorrectedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelCorrectedDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelCorrectedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(65)))), ((int)(((byte)(137)))));
            this.labelCorrectedDate.Location = new System.Drawing.Point(0, 0);
            this.labelCorrectedDate.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelCorrectedDate.Name = "labelCorrectedDate";
            this.labelCorrectedDate.Size = new System.Drawing.Size(98, 20);
            this.labelCorrectedDate.TabIndex = 3;
            this.labelCorrectedDate.Text = "Rettet";
            this.labelCorrectedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelInfoCorrectedDate
            // 
            this.labelInfoCorrectedDate.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
            this.labelInfoCorrectedDate.AutoEllipsis = true;
            this.labelInfoCorrectedDate.AutoSize = true;
            this.labelInfoCorrectedDate.BackColor = System.Drawing.Color.Transparent;
            this.labelInfoCorrectedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInfoCorrectedDate.Location = new System.Drawing.Point(0, 20);
            this.labelInfoCorrectedDate.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelInfoCorrectedDate.Name = "labelInfoCorrectedDate";
            this.labelInfoCorrectedDate.Size = new System.Drawing.Size(95, 20);
            this.labelInfoCorrectedDate.TabIndex = 10;
            this.labelInfoCorrectedDate.Text = "09/01/1977 12:00";
            this.labelInfoCorrectedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelBehandler
            // 
            this.panelBehandler.AutoSize = true;
            this.panelBehandler.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelBehandler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBehandler.Controls.Add(this.labelBehandler);
            this.panelBehandler.Controls.Add(this.labelInfoBehandler);
            this.panelBehandler.Dock = System.Windows.Forms.DockStyle.Right;
            this.panelBehandler.Location = new System.Drawing.Point(382, 0);
            this.panelBehandler.MinimumSize = new System.Drawing.Size(72, 40);
            this.panelBehandler.Name = "panelBehandler";
            this.panelBehandler.Size = new System.Drawing.Size(125, 40);
            this.panelBehandler.TabIndex = 0;
            // 
            // labelBehandler
            // 
            this.labelBehandler.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(239)))), ((int)(((byte)(255)))));
            this.labelBehandler.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelBehandler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelBehandler.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelBehandler.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(65)))), ((int)(((byte)(137)))));
            this.labelBehandler.Location = new System.Drawing.Point(0, 0);
            this.labelBehandler.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelBehandler.Name = "labelBehandler";
            this.labelBehandler.Size = new System.Drawing.Size(125, 20);
            this.labelBehandler.TabIndex = 2;
            this.labelBehandler.Text = "Bruger ID";
            this.labelBehandler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelInfoBehandler
            // 
            this.labelInfoBehandler.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
            this.labelInfoBehandler.AutoEllipsis = true;
            this.labelInfoBehandler.AutoSize = true;
            this.labelInfoBehandler.BackColor = System.Drawing.Color.Transparent;
            this.labelInfoBehandler.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInfoBehandler.Location = new System.Drawing.Point(0, 20);
            this.labelInfoBehandler.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelInfoBehandler.Name = "labelInfoBehandler";
            this.labelInfoBehandler.Size = new System.Drawing.Size(122, 20);
            this.labelInfoBehandler.TabIndex = 9;
            this.labelInfoBehandler.Text = "John Due (0101700000)";
            this.labelInfoBehandler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelApprovedDate
            // 
            this.panelApprovedDate.AutoSize = true;
            this.panelApprovedDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelApprovedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelApprovedDate.Controls.Add(this.labelApprovedDate);
            this.panelApprovedDate.Controls.Add(this.labelInfoApprovedDate);
            this.panelApprovedDate.Dock = System.Windows.Forms.DockStyle.Right;
            this.panelApprovedDate.Location = new System.Drawing.Point(507, 0);
            this.panelApprovedDate.MinimumSize = new System.Drawing.Size(72, 40);
            this.panelApprovedDate.Name = "panelApprovedDate";
            this.panelApprovedDate.Size = new System.Drawing.Size(98, 40);
            this.panelApprovedDate.TabIndex = 0;
            // 
            // labelApprovedDate
            // 
            this.labelApprovedDate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(239)))), ((int)(((byte)(255)))));
            this.labelApprovedDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelApprovedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelApprovedDate.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelApprovedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(65)))), ((int)(((byte)(137)))));
            this.labelApprovedDate.Location = new System.Drawing.Point(0, 0);
            this.labelApprovedDate.MinimumSize = new System.Drawing.Size(80, 20);
            this.labelApprovedDate.Name = "labelApprovedDate";
            this.labelApprovedDate.Size = new System.Drawing.Size(98, 20);
            this.labelApprovedDate.TabIndex = 1;
            this.labelApprovedDate.Text = "Godkendt";
            this.labelApprovedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelInfoApprovedDate
            // 
            this.labelInfoApprovedDate.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
            this.labelInfoApprovedDate.AutoEllipsis = true;
            this.labelInfoApprovedDate.AutoSize = true;
            this.labelInfoApprovedDate.BackColor = System.Drawing.Color.Transparent;
            this.labelInfoApprovedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInfoApprovedDate.Location = new System.Drawing.Point(0, 20);
            this.labelInfoApprovedDate.MinimumSize = new System.Drawing.Size(80, 20);
            this.labelInfoApprovedDate.Name = "labelInfoApprovedDate";
            this.labelInfoApprovedDate.Size = new System.Drawing.Size(95, 20);
            this.labelInfoApprovedDate.TabIndex = 8;
            this.labelInfoApprovedDate.Text = "09/01/1977 12:00";
            this.labelInfoApprovedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelApprovedBy
            // 
            this.panelApprovedBy.AutoSize = true;
            this.panelApprovedBy.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelApprovedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelApprovedBy.Controls.Add(this.labelApprovedBy);
            this.panelApprovedBy.Controls.Add(this.labelInfoApprovedBy);
            this.panelApprovedBy.Dock = System.Windows.Forms.DockStyle.Right;
            this.panelApprovedBy.Location = new System.Drawing.Point(605, 0);
            this.panelApprovedBy.MinimumSize = new System.Drawing.Size(72, 40);
            this.panelApprovedBy.Name = "panelApprovedBy";
            this.panelApprovedBy.Size = new System.Drawing.Size(75, 40);
            this.panelApprovedBy.TabIndex = 0;
            // 
            // labelApprovedBy
            // 
            this.labelApprovedBy.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(215)))), ((int)(((byte)(239)))), ((int)(((byte)(255)))));
            this.labelApprovedBy.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.labelApprovedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelApprovedBy.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelApprovedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(65)))), ((int)(((byte)(137)))));
            this.labelApprovedBy.Location = new System.Drawing.Point(0, 0);
            this.labelApprovedBy.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelApprovedBy.Name = "labelApprovedBy";
            this.labelApprovedBy.Size = new System.Drawing.Size(75, 20);
            this.labelApprovedBy.TabIndex = 0;
            this.labelApprovedBy.Text = "Behandler ID";
            this.labelApprovedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelInfoApprovedBy
            // 
            this.labelInfoApprovedBy.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
            this.labelInfoApprovedBy.AutoEllipsis = true;
            this.labelInfoApprovedBy.AutoSize = true;
            this.labelInfoApprovedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelInfoApprovedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInfoApprovedBy.Location = new System.Drawing.Point(0, 20);
            this.labelInfoApprovedBy.MinimumSize = new System.Drawing.Size(72, 20);
            this.labelInfoApprovedBy.Name = "labelInfoApprovedBy";
            this.labelInfoApprovedBy.Size = new System.Drawing.Size(72, 20);
            this.labelInfoApprovedBy.TabIndex = 7;
            this.labelInfoApprovedBy.Text = "XYZ";
            this.labelInfoApprovedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlApprovedInfo
            // 
            this.Controls.Add(this.panelInfoContent);
            this.Controls.Add(this.labelINFO);
            this.Name = "ctrlApprovedInfo";
            this.Size = new System.Drawing.Size(760, 40);
            this.panelInfoContent.ResumeLayout(false);
            this.panelInfoContent.PerformLayout();
            this.panelComments.ResumeLayout(false);
            this.panelCorrectedDate.ResumeLayout(false);
            this.panelCorrectedDate.PerformLayout();
            this.panelBehandler.ResumeLayout(false);
            this.panelBehandler.PerformLayout();
            this.panelApprovedDate.ResumeLayout(false);
            this.panelApprovedDate.PerformLayout();
            this.panelApprovedBy.ResumeLayout(false);
            this.panelApprovedBy.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion

    }
}
