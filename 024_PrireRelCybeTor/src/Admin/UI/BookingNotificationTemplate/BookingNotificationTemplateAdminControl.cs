/*
 * Lists booking notification templates in the admin UI by filling in the hooks of
 * AdminDataManagerSimpleControl: the data manager comes from DataManagerFactory, rows are
 * formatted by BookingNotificationTemplateAdminViewFormat, and editing uses
 * BookingNotificationTemplateAdminEditControl. The column names here must agree with the header
 * texts that the view format switches on.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI.BookingNotificationTemplate
{
    public class BookingNotificationTemplateAdminControl : AdminDataManagerSimpleControl
    {
        private System.ComponentModel.IContainer components;

        public BookingNotificationTemplateAdminControl()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        protected override PrireRel.Data.DataManager GetDataManager()
        {
            return Data.DataManagerFactory.BookingNotificationTemplateDataManager;
        }

        protected override PrireRel.Controls.ListViewFormat GetDataViewFormat()
        {
            return new BookingNotificationTemplateAdminViewFormat();
        }
        protected override ArrayList GetColumnNames()
        {
            // The position of each name sets its column index.
            // BookingNotificationTemplateAdminViewFormat.Populate matches these texts in
            // lowercase, so renaming one here without matching it there makes that column show
            // "?".
            return new ArrayList(new String[] { "ID", "Aftale status", "Type", "Media", "Skema" });
        }
        protected override int DefaultSortColumnIndex
        {
            get
            {
                // Index 1 is the second name in GetColumnNames, "Aftale status", so reordering
                // those names changes which column this selects.
                return 1;
            }
        }
        protected override EditableDataObjectControl GetEditableDataObject()
        {
            return new BookingNotificationTemplateAdminEditControl();
        }
        protected override string GetDataObjectFriendlyNameSingle()
        {
            return "Beskedskabelon";
        }
        protected override string GetDataObjectFriendlyNameMultiple()
        {
            return "Beskedskabeloner";
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The designer container is released only on explicit disposal; base.Dispose runs in
            // both cases.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }
        #endregion

    }
}
