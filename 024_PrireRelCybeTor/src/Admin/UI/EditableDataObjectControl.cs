using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI
{
    /// <summary>
    /// The editing part of an admin tab (AdminDataManagerSimpleControl): shows one data object,
    /// or a new one when given null, and hands back the edited object, or null when the input is
    /// not valid.
    /// </summary>
    public abstract class EditableDataObjectControl : UserControl
    {
        /// <summary>
        /// True once the user has changed something since the object was shown.
        /// </summary>
        public bool HasChanges { get; set; }

        public abstract void SetDataObject(ref PrireRel.Data.DataObject DataObject);

        public abstract PrireRel.Data.DataObject GetDataObject();
    }
}
