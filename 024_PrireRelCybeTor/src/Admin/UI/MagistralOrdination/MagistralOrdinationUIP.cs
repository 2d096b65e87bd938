/*
 * Lists magistral drugs from the data manager, lets the user edit one drug's name and description,
 * and creates, updates or removes drugs. A startFunction overload builds the control, hooks list
 * selection, the create and delete menu items and the GuiWatcher, then fills the list through
 * InitializeForm. Selecting exactly one row copies that drug into the text boxes. The create item
 * clears the boxes and sets newDrug, so the next SaveChanges creates instead of updating. After a
 * save, the matching row is selected again by Id.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.Data.Drug;

namespace PrireRel.CybeTor.Admin.UI.MagistralOrdination
{
  public class MagistralOrdinationUIP : ToolContextUIPBase
  {
    #region private fields

    internal MagistralOrdinationControl ctrl;
    /// <summary>
    /// Set only by OnCreateMagistralDrug and cleared by Save, so it decides whether one save
    /// creates or updates.
    /// </summary>
    private bool newDrug;

    #endregion

    #region constructors and initialize

    public MagistralOrdinationUIP()
    {
      FunctionID = "M160D";
      FunctionName = "Adminstration magistrel ordinations";
    }

    public override void startFunction(FunctionArguments args)
      {
      this.ctrl = new MagistralOrdinationControl();
      this.MainControl = this.ctrl;

      this.ctrl.magistralDrugsCLV.SelectedIndexChanged += new EventHandler(this.OnSelectedIndexChanged);
      this.ctrl.menuItemCreate.Click += new EventHandler(this.OnCreateMagistralDrug);
      this.ctrl.menuItemDelete.Click += new EventHandler(this.OnDeleteMagistralDrug);

      // Attached before InitializeForm here, unlike the parameterless overload, so any
      // ContentChanged raised while the form is first filled reaches OnFormChangeDetected before
      // InitializeForm resets IsDirty.
      this.ctrl.guiWatcher.ContentChanged += new EventHandler(OnFormChangeDetected);

        this.InitializeForm();
      }

    public override void startFunction()
    {
      this.ctrl = new MagistralOrdinationControl();
      this.MainControl = this.ctrl;

      this.ctrl.magistralDrugsCLV.SelectedIndexChanged += new EventHandler(this.OnSelectedIndexChanged);
      this.ctrl.menuItemCreate.Click += new EventHandler(this.OnCreateMagistralDrug);
      this.ctrl.menuItemDelete.Click += new EventHandler(this.OnDeleteMagistralDrug);

      this.InitializeForm();

      // Attached after InitializeForm, so the text set while the form is first filled does not
      // reach OnFormChangeDetected.
      this.ctrl.guiWatcher.ContentChanged += new EventHandler(OnFormChangeDetected);
    }
    #endregion

    public override void SaveChanges()
    {
      Save();
      // Cleared even when Save returns early because the selection was not a single row.
      IsDirty = false;
    }

    private void Save()
    {
      MagistralObject drug;

      // The create path is taken only after the create menu item was used. Otherwise a change is
      // saved only while exactly one list item is selected.
      if (newDrug)
      {
        // create new Magistral drug
        newDrug = false;

        drug = new MagistralObject();
        drug.DrugName = this.ctrl.textBoxName.Text;
        drug.DrugDescription = this.ctrl.textBoxDetails.Text;

        // The returned object replaces the local one, so the Id lookup below uses the Id from the
        // create call.
        drug = (MagistralObject) PrireRel.CybeTor.Data.DataManagerFactory.MagistralDataManager.Create(drug);
      }
      else
      {
        // change existing magistral drug
        if (this.ctrl.magistralDrugsCLV.SelectedItems.Count != 1)
          return;
        drug = this.ctrl.magistralDrugsCLV.SelectedItems[0].Tag as MagistralObject;

        drug.DrugName = this.ctrl.textBoxName.Text;
        drug.DrugDescription = this.ctrl.textBoxDetails.Text;

        drug = (MagistralObject) PrireRel.CybeTor.Data.DataManagerFactory.MagistralDataManager.Update(drug);
      }

      // lookup and select inserted/updated magistral drug in clv
      foreach(ListViewItem item in this.ctrl.magistralDrugsCLV.Items)
      {
        if (((MagistralObject)item.Tag).Id == drug.Id)
        {
          item.Selected = true;
          break;
        }
      }
    }

    private void InitializeForm()
    {
      DataList dataList = PrireRel.CybeTor.Data.DataManagerFactory.MagistralDataManager.GetDataList();

      // MagistralCLVF turns each bound drug into the row values.
      this.ctrl.magistralDrugsCLV.Bind(dataList, new MagistralCLVF());

      if (this.ctrl.magistralDrugsCLV.Items.Count > 0)
      {
        // The first row is shown and selected so the boxes and delete item match a real drug from
        // the start.
        PopulateTextBoxesFromListView(0);
        this.ctrl.magistralDrugsCLV.Items[0].Selected = true;
        this.ctrl.menuItemDelete.Enabled = true;
      }
      else
      {
        this.ctrl.menuItemDelete.Enabled = false;
      }

      this.ctrl.menuItemCreate.Enabled = true;

      // Reset last, after filling the boxes, so loading the form counts as unchanged.
      IsDirty = false;
    }

    private void PopulateTextBoxesFromListView(int index)
    {
      MagistralObject drug = (MagistralObject) this.ctrl.magistralDrugsCLV.Items[index].Tag;

      this.ctrl.textBoxId.Text = drug.Id.ToString();
      // The Id box is always read-only; it only displays the key.
      this.ctrl.textBoxId.Enabled = false;

      this.ctrl.textBoxDetails.Text = drug.DrugDescription;
      this.ctrl.textBoxDetails.Enabled = true;

      this.ctrl.textBoxName.Text = drug.DrugName;
      this.ctrl.textBoxName.Enabled = true;
    }
    
    /// <summary>
    /// Shows the single selected drug, or empties and disables all three boxes when the list is
    /// empty or the selection is not exactly one row.
    /// </summary>
    private void SyncEditBoxesWithListView()
    {
      if (this.ctrl.magistralDrugsCLV.Items.Count > 0)
      {
        if (this.ctrl.magistralDrugsCLV.SelectedItems.Count == 1)
        {
          PopulateTextBoxesFromListView(this.ctrl.magistralDrugsCLV.SelectedItems[0].Index);
        }
        else
        {
          this.ctrl.textBoxId.Text = String.Empty;
          this.ctrl.textBoxId.Enabled = false;
          this.ctrl.textBoxDetails.Text = String.Empty;
          this.ctrl.textBoxDetails.Enabled = false;
          this.ctrl.textBoxName.Text = String.Empty;
          this.ctrl.textBoxName.Enabled = false;
        }
      }
      else
      {
        this.ctrl.textBoxId.Text = String.Empty;
        this.ctrl.textBoxId.Enabled = false;
        this.ctrl.textBoxDetails.Text = String.Empty;
        this.ctrl.textBoxDetails.Enabled = false;
        this.ctrl.textBoxName.Text = String.Empty;
        this.ctrl.textBoxName.Enabled = false;
      }
    }
    
    #region event handling

    private void OnSelectedIndexChanged(object sender, EventArgs e)
    {
      // With none or several rows selected, the boxes keep their last values and only the delete
      // item is disabled.
      if (this.ctrl.magistralDrugsCLV.SelectedItems.Count == 1)
      {
        PopulateTextBoxesFromListView(this.ctrl.magistralDrugsCLV.SelectedItems[0].Index);
        this.ctrl.menuItemDelete.Enabled = true;
      }
      else
        this.ctrl.menuItemDelete.Enabled = false;
    }

    private void OnCreateMagistralDrug(object sender, EventArgs e)
    {
      this.ctrl.textBoxId.Text = String.Empty;
      this.ctrl.textBoxId.Enabled = false;
      this.ctrl.textBoxDetails.Text = String.Empty;
      this.ctrl.textBoxDetails.Enabled = true;
      this.ctrl.textBoxName.Text = String.Empty;
      this.ctrl.textBoxName.Enabled = true;

      // Deselecting leaves no row tied to the blank boxes while the new drug is typed.
      if (this.ctrl.magistralDrugsCLV.SelectedItems.Count == 1)
      {
        this.ctrl.magistralDrugsCLV.SelectedItems[0].Selected = false;
      }

      newDrug = true;

      // Set directly, so the save is offered even before any text is typed.
      IsDirty = true;
    }
      
    private void OnDeleteMagistralDrug(object sender, EventArgs e)
    {
      if (this.ctrl.magistralDrugsCLV.SelectedItems.Count == 1)
      {
        MagistralObject drug = this.ctrl.magistralDrugsCLV.SelectedItems[0].Tag as MagistralObject;
        PrireRel.CybeTor.Data.DataManagerFactory.MagistralDataManager.Remove(drug);
        SyncEditBoxesWithListView();

        // Any unsaved edit is dropped along with the deleted drug.
        IsDirty = false;
      }
    }

    #endregion

    #region event callbacks from GuiWatcher

    void OnFormChangeDetected(object sender, EventArgs e)
    {
      this.IsDirty = true;

      // Every change is marked valid at once; the content is not checked here.
      this.IsValidated = true;
    }
    #endregion

    #region MagistralCLVF private class

    private class MagistralCLVF : ListViewFormat
    {
      public override void Populate(CleverListViewItem CLVI)
      {
        MagistralObject drug = (MagistralObject) CLVI.Tag;

        System.Collections.ArrayList list = new System.Collections.ArrayList();

        // One value is added per column whose lowercased header is navn, id or beskrivelse; other
        // headers add nothing, so later values move left. With headers Id and Navn the row is [Id,
        // DrugName].
        foreach (System.Windows.Forms.ColumnHeader ch in ListView.Columns)
        {
          switch (ch.Text.ToLower())
          {
            case "navn":
              list.Add(drug.DrugName);
              break;
            case "id":
              list.Add(drug.Id);
              break;
            case "beskrivelse":
              list.Add(drug.DrugDescription);
              break;
          }
        }
        CLVI.Populate(list);
      }
    }
    #endregion
  }
}
