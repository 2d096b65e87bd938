/*
 * Options dialog that wraps a ctrlPocheOptions control and keeps a Hashtable of PocheOption
 * entries keyed "type|index". Setting PocheDataManager runs Initialize, which fills the date
 * combos from dated PocheData entries and resets the options to the defaults. Setting
 * DisplaySettings then overlays saved values on those entries. OK is enabled only while the
 * control is dirty; on OK the dialog may switch the active data set, reads the settings back and
 * passes them to the manager's OnOptionsChange. PocheOption and OptionUtils define the entries and
 * build the default table.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Options
{
	public class dlgPocheOptions : System.Windows.Forms.Form, IPocheOptions
    {
        private PrireRel.Controls.Button buttonOK;
        private ctrlPocheOptions ctrlPocheOptions1;
        private PrireRel.Controls.Button buttonCancel;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        #region private members
        private bool _isInitialized = false;

        /// <summary>
        /// Current option table keyed by PocheOption.Key. InitOptions makes it the DefaultOptions
        /// instance itself, so changes to its entries also change the cached defaults.
        /// </summary>
        private Hashtable htOptions;
        private PocheDataManager _pocheDataManager;
        
        /// <summary>
        /// Built on first read of DefaultOptions and then reused.
        /// </summary>
        private Hashtable _deafultOptions;
        #endregion

        public dlgPocheOptions()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// The control's dirty flag drives whether OK can be pressed.
			ctrlPocheOptions1.DirtyStateChanged +=new EventHandler(ctrlPocheOptions1_DirtyStateChanged);
			this.IsInitialized = false;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.buttonOK = new PrireRel.Controls.Button();
            this.ctrlPocheOptions1 = new PrireRel.CybeTor.Journal.UI.PocheSchema.Options.ctrlPocheOptions();
            this.buttonCancel = new PrireRel.Controls.Button();
            this.SuspendLayout();
            // 
            // buttonOK
            // 
            this.buttonOK.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonOK.Enabled = false;
            this.buttonOK.Location = new System.Drawing.Point(368, 564);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(68, 20);
            this.buttonOK.TabIndex = 1;
            this.buttonOK.Text = "OK";
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // ctrlPocheOptions1
            // 
            this.ctrlPocheOptions1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.ctrlPocheOptions1.IsDirty = false;
            this.ctrlPocheOptions1.Location = new System.Drawing.Point(4, 4);
            this.ctrlPocheOptions1.Name = "ctrlPocheOptions1";
            this.ctrlPocheOptions1.Size = new System.Drawing.Size(440, 556);
            this.ctrlPocheOptions1.TabIndex = 2;
            // 
            // buttonCancel
            // 
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(292, 564);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(68, 20);
            this.buttonCancel.TabIndex = 3;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.Click += new System.EventHandler(this.button1_Click);
            // 
            // dlgPocheOptions
            // 
            this.AcceptButton = this.buttonOK;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(454, 599);
            this.ControlBox = false;
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.ctrlPocheOptions1);
            this.Controls.Add(this.buttonOK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Name = "dlgPocheOptions";
            this.ShowInTaskbar = false;
            this.Text = "Poche indstillinger";
            this.Load += new System.EventHandler(this.dlgPocheOptions_Load);
            this.Activated += new System.EventHandler(this.dlgPocheOptions_Activated);
            this.ResumeLayout(false);

		}
		#endregion

		private void dlgPocheOptions_Load(object sender, System.EventArgs e)
		{
		}

        public bool IsInitialized
        {
            get
            {
                return _isInitialized;
            }
            set
            {
                _isInitialized = value;
            }
        }

        public void Initialize()
        {
            // Initialize runs from the PocheDataManager setter, so assigning null there throws
            // here.
            if (PocheDataManager == null)
                throw new Exception("PocheDatamanager property not set");
            // "[New]" goes only into comboPoche1, ahead of the dated entries.
            ctrlPocheOptions1.comboPoche1.Items.Add("[New]");

            ArrayList pds = PocheDataManager.RIDM.PocheData;

            if (pds != null)
            {
                foreach (PocheDataObject pdo in pds)
                {
                    // Entries with no date are left out of all four combos.
                    if (!pdo.Date.IsNull)
                    {
                        ctrlPocheOptions1.comboBox1.Items.Add(pdo);
                        ctrlPocheOptions1.comboPoche1.Items.Add(pdo);
                        ctrlPocheOptions1.comboPoche2.Items.Add(pdo);
                        ctrlPocheOptions1.comboPoche3.Items.Add(pdo);
                    }
                }
            }
            // The options start from the defaults, which DisplaySettings then narrows.
            InitOptions();
        }
  
        #region IPocheOptions Members

        public Hashtable DisplaySettings
        {
            get
            {
                return htOptions;
            }
            set
            {
                // Null or empty input leaves the current settings untouched.
                if (value == null || value.Count == 0)
                    return;

                // Covers DisplaySettings being set before any PocheDataManager has been assigned.
                if (htOptions == null)
                    InitOptions();
                // Every entry is cleared first, so entries missing from the input end up hidden
                // with no date. For example, an input holding only "Poche|0" hides "Margo|0",
                // although it is visible in both views by default.
                foreach (PocheOption pOpt in htOptions.Values)
                {
                    pOpt.IsVisibleInDiagram = false;
                    pOpt.IsVisibleInTable = false;
                    pOpt.date = null;
                }
                foreach (PocheOption pOpt in value.Values)
                {
                    // Input keys that have no matching entry are ignored.
                    PocheOption pocheOption = htOptions[pOpt.Key] as PocheOption;
                    if (pocheOption != null)
                    {
                        pocheOption.IsVisibleInDiagram = pOpt.IsVisibleInDiagram;
                        pocheOption.IsVisibleInTable = pOpt.IsVisibleInTable;
                        pocheOption.date = pOpt.date;
                    }
                }

                ctrlPocheOptions1.DisplaySettings = htOptions;
            }
        }

        public PocheDataManager PocheDataManager
        {
            get
            {
                return _pocheDataManager;                
            }
            set
            {
                _pocheDataManager = value;
                // Each assignment runs Initialize again, which reloads the combos and the default
                // options.
                Initialize();                
            }
        }

        #endregion

        private void InitOptions()
        {
            htOptions = DefaultOptions;
            ctrlPocheOptions1.DisplaySettings = htOptions;
        }
        
        public Hashtable DefaultOptions
        {
            get
            {                
                if (_deafultOptions == null)
                {
                    _deafultOptions = OptionUtils.GetDefaultOptions();
                }
                return _deafultOptions;
            }
            set
            {
                _deafultOptions = value;
            }
        }


        private void OnDataChange()
        {
            // Without a data manager there is no one to notify, so the change is dropped.
            if (PocheDataManager != null)
            {
                OptionsChangedEventArgs ea = new OptionsChangedEventArgs();
                ea.NewDisplaySettings = htOptions;
                PocheDataManager.OnOptionsChange(ea);
            }
        }
        private void buttonOK_Click(object sender, System.EventArgs e)
        {
            // In "show all for date" mode a date must be picked. If the active set is new and has
            // edits, the user must confirm that they are discarded, and Cancel keeps the dialog
            // open with nothing applied.
            if (ctrlPocheOptions1.chkShowAllForDate.Checked == true)
            {
                PocheDataObject pdo = ctrlPocheOptions1.comboBox1.SelectedItem as PocheDataObject;
                if (pdo != null)
                {

                    if (PocheDataManager.IsNewDataSet() && PocheDataManager.ActiveDataSet.IsDirty)
                    {
                        DialogResult dlgClose = MessageBox.Show(this, "Slet rettelser?", "TASJA", MessageBoxButtons.OKCancel);

                        if (dlgClose == DialogResult.Cancel)
                            return;
                    }
   
                    PocheDataManager.ActiveDataSet = pdo.PatientPocheData;
                    
                    
                }
                else
                {
                    // With no date selected the dialog stays open and no settings are applied.
                    MessageBox.Show("Select a Date");
                    return;
                }

            }
            else if (ctrlPocheOptions1.chkShowAllLatest.Checked)
            {
                PocheDataManager.SelectLatest();
            }
     
            // The edited settings are read from the control before OnDataChange, so the manager
            // receives the new table.
            htOptions = ctrlPocheOptions1.DisplaySettings;
            this.OnDataChange();
			this.DialogResult = DialogResult.OK;            
            // Hide, not Close, keeps the form and its control state so the dialog can be shown
            // again.
            this.Hide();
        }

        private void button1_Click(object sender, System.EventArgs e)
        {
            // Cancel neither reads the control's settings back nor notifies the manager.
            this.DialogResult = DialogResult.Cancel;            
            this.Hide();
        }

        private void ctrlPocheOptions1_DirtyStateChanged(object sender, EventArgs e)
        {
            buttonOK.Enabled = ctrlPocheOptions1.IsDirty;
        }

        private void dlgPocheOptions_Activated(object sender, EventArgs e)
        {
            // The dirty flag is reset each time the dialog is activated.
            ctrlPocheOptions1.IsDirty = false;
        }

        #region IPocheOptions Members


        public void SetOptions(OptionsChangedEventArgs ea)
        {
            // Only the control is updated; htOptions keeps its previous table until OK reads the
            // control back.
            ctrlPocheOptions1.DisplaySettings = ea.NewDisplaySettings;
        }

        #endregion
    }
    
    #region PotcheOption
    /// <summary>
    /// Consists of a PocheObjectTypes enum and an integer
    /// The PocheObjectTypes enum determains all tabel features except for blodning, losning, plak, poche 
    /// and pus which have 3 values (the integes 0, 1 and 2) determaining which coulumn the colomn should
    /// be inserted in
    /// </summary>
    public class PocheOption
    {
        /// <summary>
        /// Feature type that, together with index, forms the key.
        /// </summary>
        public PocheObjectTypes option;
        public int index;
        public bool IsVisibleInTable;
        public bool IsVisibleInDiagram;
        /// <summary>
        /// Null means no date is tied to this option.
        /// </summary>
        public DateTime? date;


        public PocheOption()
        {
            IsVisibleInDiagram = false;
            IsVisibleInTable = false;
            date = null;
            index = 0;

        }

        public PocheOption(PocheObjectTypes option)
            : this()
        {
            this.option = option;
        }

        /// <summary>
        /// Built from option and index, e.g. Poche with index 1 gives "Poche|1".
        /// </summary>
        public string Key
        {
            get
            {
                return GetKey(option, index);
            }

        }

        public static string GetKey(PocheObjectTypes t, int index)
        {
            return t.ToString() + "|" + index.ToString();
        }
    }
    #endregion

    public class OptionUtils
    {
        /// <summary>
        /// Builds 20 entries: three each for Blodning, Plak, Poche and Pus (index 0–2) and one for
        /// each other type. Only Margo|0 and Poche|0 are visible in the table. Bridge, Diastema,
        /// Hole, Margo, Muco, Papil and Poche|0 are visible in the diagram. Each call returns a new
        /// table.
        /// </summary>
        public static Hashtable GetDefaultOptions()
        {
            Hashtable options = new Hashtable();

            AddOption(options, false, false, PocheObjectTypes.Blodning, 0);
            AddOption(options, false, false, PocheObjectTypes.Blodning, 1);
            AddOption(options, false, false, PocheObjectTypes.Blodning, 2);
            AddOption(options, false, true, PocheObjectTypes.Bridge, 0);
            AddOption(options, false, true, PocheObjectTypes.Diastema, 0);
            AddOption(options, false, false, PocheObjectTypes.Fastetab, 0);
            AddOption(options, false, true, PocheObjectTypes.Hole, 0);
            AddOption(options, false, false, PocheObjectTypes.Losning, 0);
            AddOption(options, true, true, PocheObjectTypes.Margo, 0);

            AddOption(options, false, true, PocheObjectTypes.Muco, 0);
            AddOption(options, false, true, PocheObjectTypes.Papil, 0);
            AddOption(options, false, false, PocheObjectTypes.Plak, 0);
            AddOption(options, false, false, PocheObjectTypes.Plak, 1);
            AddOption(options, false, false, PocheObjectTypes.Plak, 2);

            AddOption(options, true, true, PocheObjectTypes.Poche, 0);
            AddOption(options, false, false, PocheObjectTypes.Poche, 1);
            AddOption(options, false, false, PocheObjectTypes.Poche, 2);

            AddOption(options, false, false, PocheObjectTypes.Pus, 0);
            AddOption(options, false, false, PocheObjectTypes.Pus, 1);
            AddOption(options, false, false, PocheObjectTypes.Pus, 2);

            return options;
        }

        /// <summary>
        /// The flags come before the type here, while CreateOption takes the type first.
        /// </summary>
        private static void AddOption(Hashtable options, bool visbleInTable, bool visibleInDiagram, PocheObjectTypes type, int otIndex)
        {


            PocheOption po = CreateOption(type, visbleInTable, visibleInDiagram, otIndex);
            // Hashtable.Add throws on a duplicate key, so each type and index pair may be listed
            // only once.
            options.Add(po.Key, po);
        }

        private static PocheOption CreateOption(PocheObjectTypes ot, bool visbleInTable, bool visibleInDiagram, int otIndex)
        {
            PocheOption po = new PocheOption();
            po.option = ot;
            po.IsVisibleInDiagram = visibleInDiagram;
            po.IsVisibleInTable = visbleInTable;
            po.date = null;
            po.index = otIndex;
            return po;
        }

        private static void SetOption(PocheOption o, bool viisbleInTable, bool visibleInDiagram)
        {
            // A null option is ignored.
            if (o == null)
                return;
            o.IsVisibleInDiagram = visibleInDiagram;
            o.IsVisibleInTable = viisbleInTable;
        }

        /// <summary>
        /// The merge can only turn flags on, never off, and ignores dates. For example, a merged
        /// Plak|1 visible in the table makes the default Plak|1 visible in the table while its
        /// diagram flag stays false.
        /// </summary>
        public static Hashtable GetDefaultOptions(Hashtable merge)
        {
            Hashtable htdefaults = GetDefaultOptions();

            //merge the two collectons if needed
            foreach (DictionaryEntry de in merge)
            {
                PocheOption o = (PocheOption)de.Value;
                //fetch the option with the same key
                PocheOption localOption = (PocheOption)htdefaults[o.Key];


                if (o.IsVisibleInDiagram)
                    localOption.IsVisibleInDiagram = true;
                if (o.IsVisibleInTable)
                    localOption.IsVisibleInTable = true;
            }
            return htdefaults;
        }

    }
}
