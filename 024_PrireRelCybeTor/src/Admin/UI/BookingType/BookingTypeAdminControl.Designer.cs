using System.Collections;
using System.ComponentModel;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Admin.UI.BookingType
{
    public class BookingTypeAdminControl : AdminDataManagerSimpleControl
    {
        #region Windows Form Designer generated code

        /// <summary>
        ///     Required method for Designer support - do not modify
        ///     the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        }

        #endregion

        private IContainer components;

        public BookingTypeAdminControl()
        {
            InitializeComponent();
        }

        protected override DataManager GetDataManager()
        {
            return DataManagerFactory.BookingTypeDataManager;
        }

        protected override ListViewFormat GetDataViewFormat()
        {
            return new BookingTypeAdminViewFormat();
        }

        protected override ArrayList GetColumnNames()
        {
            return new ArrayList
            {
                " ",
                "ID",
                "Navn"
            };
        }

        protected override bool UseColoredList
        {
            get { return false; }
        }

        protected override int DefaultSortColumnIndex
        {
            get { return 2; }
        }

        protected override EditableDataObjectControl GetEditableDataObject()
        {
            return new BookingTypeAdminEditControl();
        }

        protected override string GetDataObjectFriendlyNameSingle()
        {
            return "aftaletype";
        }

        protected override string GetDataObjectFriendlyNameMultiple()
        {
            return "aftaletyper";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }
    }
}
