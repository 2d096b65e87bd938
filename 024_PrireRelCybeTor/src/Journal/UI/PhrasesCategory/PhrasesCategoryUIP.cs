/*
 * Tool window that lists the logged-in user's phrase categories and lets them be created, renamed
 * by activating a list item, and deleted. A category with a DentistId is treated as personal. One
 * without a DentistId is treated as a department category, which non-admins may neither rename nor
 * delete. startFunction must run first: it creates the list control, which InitUIP then binds and
 * wires to the Opret, Slet and Luk commands. New names are checked case-insensitively against the
 * categories currently in the list. Rename checks run against a fresh query matching the
 * category's dentist and clinic IDs.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using Microsoft.VisualBasic;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.PhrasesCategory
{
    public class PhrasesCategoryUIP : ToolContextUIPBase
    {
        ctrlPhrasesCategory ctrl;
        CommandBase buttonDelete;

        private const string MSG_CONFIRM_DELETE = "Der er {0} fraser I kategorien '{1}'. Du kan derfor ikke slette denne kategori!";
        private const string MSG_CONFIRM_CREATE = "Opret afdelingskategori?";
        private const string MSG_NOT_ALLOWED = "Du har ikke administrative rettigheder til at vedligeholde frase-kategorien '{0}'.";


        public PhrasesCategoryUIP()
        {
            FunctionID = "M71_A";
            FunctionName = "Kategorier";
            setWrappingContext(enumUIPContext.Tool);
        }

        public override void startFunction()
        {
            base.startFunction();

            ctrl = new ctrlPhrasesCategory();
            MainControl = ctrl;

            InitUIP();
        }

        public override void startFunction(FunctionArguments args)
        {
            startFunction();
        }


        public override void OnUIPActivated()
        {         
            base.OnUIPActivated();
        }

        /// <summary>
        /// Returns the configured default clinic only when it is set and not negative; for example,
        /// -1 gives null, which also hides the department option in OnCreateNew.
        /// </summary>
        int? GetCurrentClinic()
        {
            if (PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId != null)
            {
                int defaultClinic = (int)PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId;
                if (defaultClinic > -1)
                {
                    return defaultClinic;
                }
            }

            return null;
        }

        void InitUIP()
        {
            // The list is filled once here from the categories returned for the logged-in user;
            // the name checks below read these bound objects.
            ctrl.CLV.Bind(JournalHelper.GetPhraseCategories(LoggedUserProfile.UserId), new PhrasesCategoryViewFormat());

            // The standard OK, Cancel and Apply items are cleared, leaving the three commands
            // added below, with Luk also bound to the Escape key.
            MenuItemCancel = null;
            MenuItemOK = null;
            MenuItemApply = null;

            CommandBase cb = new CommandBase("&Opret");
            cb.Click += new EventHandler(OnCreateNew);
            AddDynamicMenuItem(cb);

          

            buttonDelete = new CommandBase("&Slet");
            buttonDelete.Click += new EventHandler(OnDelete);
            AddDynamicMenuItem(buttonDelete);

            cb = new CommandBase("&Luk");
            cb.Click += new EventHandler(OnClose);
            AddDynamicMenuItem(cb);
            MenuItemEscapeKey = cb;

            ctrl.CLV.SelectedIndexChanged += CLV_SelectedIndexChanged;
            ctrl.CLV.ItemActivate += CLV_ItemActivate; ;
        }

        public override void Dispose(bool disposing)
        {
            ctrl.CLV.SelectedIndexChanged -= CLV_SelectedIndexChanged;
            ctrl.CLV.ItemActivate -= CLV_ItemActivate; ;
            base.Dispose(disposing);
        }

        void OnClose(object sender, EventArgs e)
        {
            Close();
        }

        void OnDelete(object sender, EventArgs e)
        {
            // If any selected category lacks a DentistId, the whole delete runs only for users in
            // the Dentist role; for anyone else nothing happens and no message is shown.
            if (SelectedItemsContainADepartmentCategory())
            {
                if (IsCurrentUserDentist())
                {
                    DeleteSelectedItems();
                }
            }
            else
            {
                DeleteSelectedItems();
            }
        }

        private void DeleteSelectedItems()
        {
            foreach (CleverListViewItem CLVI in ctrl.CLV.SelectedItems)
            {
                PhraseCategoryObject pco = (PhraseCategoryObject)CLVI.Tag;

                // A non-admin reaching a category without a DentistId gets a message, and the loop
                // ends there. Items earlier in the selection have already been removed.
                if (!IsCurrentUserAdmin())
                {
                    if (!pco.DentistId.HasValue)
                    {
                        System.Windows.Forms.MessageBox.Show(string.Format(MSG_NOT_ALLOWED, pco.PhraseCategoryText),
                                                            "Vedligeholdelse af frasekategorier",
                                                            System.Windows.Forms.MessageBoxButtons.OK);

                        return;
                    }
                }

                // A category that still holds phrases is never removed; the user is told how many
                // phrases it has, and the loop moves on to the next item.
                ArrayList phrases = DataManagerFactory.PhraseDataManager.GetDataList(new SingleFieldFilter("phraseCategoryID", pco.PhraseCategoryId.ToString())).ToArrayList();

                if (phrases.Count > 0)
                {
                    System.Windows.Forms.MessageBox.Show(string.Format(MSG_CONFIRM_DELETE, phrases.Count, pco.PhraseCategoryText));
                }
                else
                {
                    DataManagerFactory.PhraseCategoryDataManager.Remove(pco);
                }
            }
        }

        void OnCreateNew(object sender, EventArgs e)
        {
            int? deptId = null;
            // New categories default to personal, owned by the logged-in user.
            int? dentistId = LoggedUserProfile.UserId;

            // Only an admin with a configured clinic is offered a department category. Answering
            // Yes swaps ownership to the clinic and clears the dentist.
            if (GetCurrentClinic().HasValue && IsCurrentUserAdmin())
            {
                if (System.Windows.Forms.DialogResult.Yes == System.Windows.Forms.MessageBox.Show(WrapperWindow,
                                                                                                    MSG_CONFIRM_CREATE,
                                                                                                    "Kategorier",
                                                                                                    System.Windows.Forms.MessageBoxButtons.YesNo))
                {
                    deptId = GetCurrentClinic();
                    dentistId = null;
                }
            }

            string txt = "";
            bool reapete = true;
            // The loop repeats only after a duplicate name, and the rejected text is prefilled for
            // the next prompt. An empty entry, including the empty string InputBox returns on
            // Cancel, ends the loop, as does a unique name.
            do
            {
                txt = Interaction.InputBox("Kategory navn", "Opret Kategorier", txt, WrapperWindow.Left + 4, WrapperWindow.Top + (WrapperWindow.Height / 2));
                txt = txt.Trim();

                if (txt.Length == 0)
                {
                    reapete = true;
                }
                else
                {
                    if (!IsUniqueName(txt, deptId, dentistId))
                    {
                        System.Windows.Forms.MessageBox.Show(txt + " Findes allerede");
                        reapete = false;
                    }
                    else
                    {
                        reapete = true;
                    }
                }

            }
            while (!reapete);

            // Uniqueness is checked again here because the loop also exits on empty input.
            if (txt.Length > 0 && IsUniqueName(txt, deptId, dentistId))
            {
                CreateCategory(txt, deptId, dentistId);
            }

        }

     

        void OnEditCategory(PhraseCategoryObject pco)
        {
            string old = pco.PhraseCategoryText;


            if (!IsCurrentUserAdmin())
            {
                if (!pco.DentistId.HasValue)
                {
                    System.Windows.Forms.MessageBox.Show(string.Format(MSG_NOT_ALLOWED, pco.PhraseCategoryText),
                                                        "Vedligeholdelse af frasekategorier",
                                                        System.Windows.Forms.MessageBoxButtons.OK);

                    return;
                }
            }


            // The candidate clash list holds categories with the same dentist and clinic IDs. The
            // category's current text is excluded so that keeping the name is accepted. This check
            // uses case-sensitive Contains, unlike the case-insensitive checks used when creating.
            DataFilterList filters = new DataFilterList();
            if (pco.DentistId.HasValue)
                filters.Add(new SingleFieldFilter("dentistId", pco.DentistId.Value.ToString()));
            if (pco.ClinicId.HasValue)
                filters.Add(new SingleFieldFilter("clinicId", pco.ClinicId.Value.ToString()));

            var Categories = DataManagerFactory.PhraseCategoryDataManager.GetDataList(filters);
            ArrayList taken = new ArrayList();
            foreach (PhraseCategoryObject _pco in Categories)
            {
                if (!_pco.PhraseCategoryText.Equals(old))
                    taken.Add(_pco.PhraseCategoryText);
            }


            string txt = pco.PhraseCategoryText;
            bool reapete = true;
            do
            {
                txt = Interaction.InputBox("Kategory navn", "Rediger Kategorier", txt, WrapperWindow.Left + 4, WrapperWindow.Top + (WrapperWindow.Height / 2));
                txt = txt.Trim();

                if (txt.Length == 0)
                {
                    reapete = true;
                }
                else
                {
                    if (taken.Contains(txt))
                    {
                        System.Windows.Forms.MessageBox.Show(txt + " findes allerede");
                        reapete = false;
                    }
                    else
                    {
                        reapete = true;
                    }
                }

            }
            while (!reapete);

            // An empty result, such as from cancelling the prompt, leaves the category unchanged.
            if (txt.Length > 0)
            {
                pco.PhraseCategoryText = txt;
                DataManagerFactory.PhraseCategoryDataManager.Update(pco);
            }
        }

        bool IsCurrentUserAdmin()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Admin);
        }

        bool IsCurrentUserDentist()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }

        bool IsCurrentUserStudent()
        {
            // True only for a Student who is not also a Dentist.
            return LoggedUserProfile.IsInRole(enumUserRoles.Dentist) == false && LoggedUserProfile.IsInRole(enumUserRoles.Student);
        }

        private bool IsUniqueName(string category, int? departmentId, int? dentistId)
        {
            // A non-null dentist means a personal category; otherwise the name is checked against
            // department categories.
            if (dentistId != null)
            {
                return IsUniqueUserCategoryName(category);
            }

            return IsUniqueDepartmentCategoryName(category);
        }

        private bool IsUniqueDepartmentCategoryName(string category)
        {
            if (category.Length == 0)
            {
                return false;
            }

            // Only listed categories with no DentistId but a ClinicId are compared, ignoring case,
            // so "Fyld" clashes with "fyld". An empty name is never unique.
            foreach (PhraseCategoryObject pco in ctrl.CLV.Objects)
            {
                if (!pco.DentistId.HasValue)
                {
                    if (pco.ClinicId.HasValue)
                    {
                        if (category.ToLower().Equals(pco.PhraseCategoryText.ToLower()))
                        {
                            return false;
                        }
                    }
                }
            }
            return true;
        }

        private bool IsUniqueUserCategoryName(string category)
        {
            if (category.Length == 0)
            {
                return false;
            }

            // The mirror of the department check: only listed categories with a DentistId and no
            // ClinicId are compared.
            foreach (PhraseCategoryObject pco in ctrl.CLV.Objects)
            {
                if (pco.DentistId.HasValue)
                {
                    if (!pco.ClinicId.HasValue)
                    {
                        if (category.ToLower().Equals(pco.PhraseCategoryText.ToLower()))
                        {
                            return false;
                        }
                    }
                }
            }

            return true;
        }

        void CreateCategory(string category, int? deptid, int? dentistid)
        {
            // OnCreateNew always sets exactly one of the two owner IDs.
            PhraseCategoryObject pco = new PhraseCategoryObject();
            pco.ClinicId = deptid;
            pco.DentistId = dentistid;
            pco.PhraseCategoryText = category;

            DataManagerFactory.PhraseCategoryDataManager.Create(pco);
        }

        void CLV_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            try
            {
                // Applies the same rule as OnDelete so the button state matches what a delete
                // would do; any exception is only written to the console.
                if (SelectedItemsContainADepartmentCategory())
                {
                    buttonDelete.Enabled = IsCurrentUserDentist();
                }
                else
                {
                    buttonDelete.Enabled = true;
                }
            }
            catch (Exception ex)
            {
                Console.Write(ex);
            }
        }

        private bool SelectedItemsContainADepartmentCategory()
        {
            bool retval = false;
            // An empty selection yields false, and the first item without a DentistId ends the
            // scan.
            foreach (CleverListViewItem CLVI in ctrl.CLV.SelectedItems)
            {
                PhraseCategoryObject pco = (PhraseCategoryObject)CLVI.Tag;

                if (!pco.DentistId.HasValue)
                {
                    retval = true;
                    break;
                }
            }

            return retval;
        }

        void CLV_ItemActivate(object sender, System.EventArgs e)
        {
            // Only the first selected category is opened for renaming.
            if (ctrl.CLV.SelectedItems.Count == 0) { return; }

            PhraseCategoryObject currentCategory = (PhraseCategoryObject)ctrl.CLV.SelectedItems[0].Tag;

            OnEditCategory(currentCategory);
        }
    }
    
    class PhrasesCategoryViewFormat : ListViewFormat
    {
        public PhrasesCategoryViewFormat()
        {
        }

        public override void Populate(CleverListViewItem CLVI)
        {
            PhraseCategoryObject currentCategory = CLVI.Tag as PhraseCategoryObject;
            ArrayList SL = new ArrayList();

            // Cells are matched to columns by header text, ignoring case, and added in column
            // order; a header other than these two adds no entry. A category without a ClinicId is
            // shown as "Personlig", and any other as "Afdeling".
            foreach (System.Windows.Forms.ColumnHeader ch in base.ListView.Columns)
            {
                if (ch.Text.ToLower() == "navn")
                {
                    SL.Add(currentCategory.PhraseCategoryText);
                }
                else if (ch.Text.ToLower() == "afdeling/personlig")
                {
                    if (!currentCategory.ClinicId.HasValue)
                    {
                        SL.Add("Personlig");
                    }
                    else
                    {
                        SL.Add("Afdeling");
                    }
                }

            }

            CLVI.Populate(SL);
        }
    }
}
