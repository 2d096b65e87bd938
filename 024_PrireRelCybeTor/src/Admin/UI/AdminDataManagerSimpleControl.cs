/*
 * Gives admin tabs one list-and-edit screen over a data manager: the list on top, the edit control
 * below and New, Delete and Save buttons. The subclass supplies the manager, list format, columns,
 * edit control and names through abstract members, which are first called in OnLoad. Switching the
 * selection, starting a new object and closing all pass through AskSaveChanges, which may call
 * Save. Save and Delete reload the whole list, and a guard flag keeps the list's selection events
 * from reacting while this code selects items itself.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using DataObject = PrireRel.Data.DataObject;
using Panel = System.Windows.Forms.Panel;

namespace PrireRel.CybeTor.Admin.UI
{
    /// <summary>
    /// Base of the admin tabs that list every object of one data manager and edit the selected
    /// one below the list. Subclasses name the manager, the list format and columns, the edit
    /// control and the words for one and several objects.
    /// </summary>
    public abstract class AdminDataManagerSimpleControl : UserControl, IAdminInterface
    {
        public PrireRel.Controls.ListView CLV;
        protected Panel PanelEdit;
        protected System.Windows.Forms.Button ButtonNew;
        protected System.Windows.Forms.Button ButtonDelete;
        protected System.Windows.Forms.Button ButtonSave;

        private EditableDataObjectControl _editControl;
        /// <summary>
        /// The object last given to the edit control; null means the editor holds a new, unsaved
        /// object, so Save creates instead of updating.
        /// </summary>
        private DataObject _shownObject;
        /// <summary>
        /// Set while this code changes the list's selection itself, so CLV_SelectedIndexChanged
        /// ignores those changes.
        /// </summary>
        private bool _selecting;

        protected abstract DataManager GetDataManager();

        protected abstract ListViewFormat GetDataViewFormat();

        protected abstract ArrayList GetColumnNames();

        protected abstract EditableDataObjectControl GetEditableDataObject();

        protected abstract string GetDataObjectFriendlyNameSingle();

        protected abstract string GetDataObjectFriendlyNameMultiple();

        protected virtual bool UseColoredList
        {
            get { return true; }
        }

        protected virtual int DefaultSortColumnIndex
        {
            get { return 1; }
        }

        /// <summary>
        /// Controls are added fill-first because WinForms docks the last-added control first: the
        /// list takes the top 220 pixels, the button strip the bottom 34 and the edit panel the
        /// rest. With right-to-left flow the buttons read New, Delete, Save from left to right.
        /// </summary>
        protected AdminDataManagerSimpleControl()
        {
            CLV = new PrireRel.Controls.ListView();
            PanelEdit = new Panel();
            ButtonNew = new System.Windows.Forms.Button();
            ButtonDelete = new System.Windows.Forms.Button();
            ButtonSave = new System.Windows.Forms.Button();
            FlowLayoutPanel buttons = new FlowLayoutPanel();

            CLV.Dock = DockStyle.Top;
            CLV.Height = 220;
            CLV.View = View.Details;
            CLV.FullRowSelect = true;
            CLV.HideSelection = false;
            CLV.MultiSelect = true;
            CLV.AllowColumnSort = true;
            CLV.SelectedIndexChanged += new EventHandler(CLV_SelectedIndexChanged);

            ButtonNew.Text = "&Ny";
            ButtonDelete.Text = "&Slet";
            ButtonSave.Text = "&Gem";
            ButtonNew.Click += new EventHandler(ButtonNew_Click);
            ButtonDelete.Click += new EventHandler(ButtonDelete_Click);
            ButtonSave.Click += new EventHandler(ButtonSave_Click);
            buttons.Dock = DockStyle.Bottom;
            buttons.Height = 34;
            buttons.FlowDirection = FlowDirection.RightToLeft;
            buttons.Controls.AddRange(new Control[] { ButtonSave, ButtonDelete, ButtonNew });

            PanelEdit.Dock = DockStyle.Fill;
            PanelEdit.AutoScroll = true;

            Controls.Add(PanelEdit);
            Controls.Add(buttons);
            Controls.Add(CLV);
        }

        /// <summary>
        /// Subclass members are called only at run time, not in the designer. AutoScrollMinSize
        /// takes the edit control's own size before it is docked to fill, so the panel scrolls when
        /// shown smaller than that size.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if (DesignMode)
            {
                return;
            }

            CLV.UseColoredList = UseColoredList;
            CLV.DefaultSortedColumnIndex = DefaultSortColumnIndex;
            foreach (object name in GetColumnNames())
            {
                CLV.Columns.Add(name.ToString(), 120);
            }

            _editControl = GetEditableDataObject();
            PanelEdit.AutoScrollMinSize = _editControl.Size;
            _editControl.Dock = DockStyle.Fill;
            PanelEdit.Controls.Add(_editControl);

            LoadList();
            ShowObject(null);
            // The blank object shown here was not asked for (the edit controls count a new object as changed).
            _editControl.HasChanges = false;
        }

        /// <summary>
        /// Fills the list with the manager's objects.
        /// </summary>
        protected void LoadList()
        {
            CLV.Bind(GetDataManager().GetDataList(), GetDataViewFormat());
        }

        private void ShowObject(DataObject dataObject)
        {
            _shownObject = dataObject;
            DataObject shown = dataObject;
            _editControl.SetDataObject(ref shown);
        }

        /// <summary>
        /// Reacts only to a single selection of an object other than the one shown; several
        /// selected rows are left for Delete. AskSaveChanges may save and reload the list, so the
        /// selection is set again afterwards.
        /// </summary>
        private void CLV_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (_selecting || _editControl == null || CLV.SelectedItems.Count != 1)
            {
                return;
            }
            DataObject selected = CLV.SelectedDataObject;
            if (selected == _shownObject)
            {
                return;
            }
            DialogResult answer = AskSaveChanges();
            // Save has selected the saved object: select the one shown (the clicked one, or after Cancel the old one).
            _selecting = true;
            CLV.SelectObject(answer == DialogResult.Cancel ? _shownObject : selected);
            _selecting = false;
            if (answer == DialogResult.Cancel)
            {
                return;
            }
            ShowObject(selected);
        }

        /// <summary>
        /// Offers to save first, and Cancel keeps everything as it is; otherwise the selection is
        /// cleared under the guard and a blank object is shown.
        /// </summary>
        private void ButtonNew_Click(object sender, EventArgs e)
        {
            if (AskSaveChanges() == DialogResult.Cancel)
            {
                return;
            }
            _selecting = true;
            CLV.SelectedItems.Clear();
            _selecting = false;
            ShowObject(null);
        }

        private void ButtonSave_Click(object sender, EventArgs e)
        {
            Save();
        }

        /// <summary>
        /// Removes every selected object after a yes/no question, e.g. "Vil du slette 3 " followed
        /// by the plural name when three are selected; then reloads the list and shows a blank,
        /// unchanged editor.
        /// </summary>
        private void ButtonDelete_Click(object sender, EventArgs e)
        {
            ArrayList selected = CLV.SelectedDataObjects;
            if (selected.Count == 0)
            {
                return;
            }
            string name = selected.Count == 1 ? GetDataObjectFriendlyNameSingle() : GetDataObjectFriendlyNameMultiple();
            if (MessageBox.Show("Vil du slette " + selected.Count + " " + name + "?", "Slet", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
            {
                return;
            }
            foreach (DataObject dataObject in selected)
            {
                GetDataManager().Remove(dataObject);
            }
            LoadList();
            ShowObject(null);
            _editControl.HasChanges = false;
        }

        /// <summary>
        /// Saves the shown object: creates it when it is new, updates it otherwise. Returns false
        /// when the edit control finds the input not valid.
        /// </summary>
        public bool Save()
        {
            DataObject edited = _editControl.GetDataObject();
            if (edited == null)
            {
                return false;
            }
            // With a new object shown the manager creates it; the returned object is then selected
            // and shown, so a second Save updates it.
            DataObject saved = _shownObject == null ? GetDataManager().Create(edited) : GetDataManager().Update(edited);
            // Update answers null when the server's reply is unknown; the edited object stays shown.
            if (saved == null && _shownObject != null)
            {
                saved = edited;
            }
            LoadList();
            // When no object came back from Create, nothing is selected and a blank object is
            // shown; true is still returned.
            if (saved != null)
            {
                _selecting = true;
                CLV.SelectObject(saved);
                _selecting = false;
            }
            ShowObject(saved);
            return true;
        }

        /// <summary>
        /// No when nothing has changed; a Yes whose save fails becomes Cancel so the caller does
        /// not go on. Otherwise the user's own answer is returned.
        /// </summary>
        private DialogResult AskSaveChanges()
        {
            if (_editControl == null || !_editControl.HasChanges)
            {
                return DialogResult.No;
            }
            DialogResult answer = MessageBox.Show("Vil du gemme ændringerne til " + GetDataObjectFriendlyNameSingle() + "?", "Gem", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
            if (answer == DialogResult.Yes && !Save())
            {
                return DialogResult.Cancel;
            }
            return answer;
        }

        /// <summary>
        /// Gives the host the same Yes, No or Cancel answer as switching objects inside the tab.
        /// </summary>
        public DialogResult CloseQuery()
        {
            return AskSaveChanges();
        }
    }
}
