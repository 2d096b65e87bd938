using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Administration.UI.Generic
{
    /// <summary>
    /// Contract for a control that the generic list hosts for editing one data object.
    /// </summary>
    public interface IGenericEditable
    {
        PrireRel.Data.DataObject DataObject { get; set; }
        DataManager DataManager { get; }
        ListViewFormat ViewFormat { get; }
        /// <summary>
        /// Lower-case name is part of the contract; renaming it breaks every implementer.
        /// </summary>
        UserControl editControl { get; }
        ArrayList ColumnNames { get; }
        PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher { get; }
    }

    public interface IGenericEditableWithFilters
    {
        /// <summary>
        /// Set a DataList Object to the control which some or all of the filters are based on
        /// this method will automatically call DataFilterList.PopulateList()
        /// </summary>
        DataList DataList { set; }
        /// <summary>
        /// Get the DataFilterList to return from the GenericListMask
        /// </summary>
        DataFilterList DataFilterList { get; }
    }

    public interface IGenericEditableWithContextMenu
    {
        /// <summary>
        /// Set ContextMenu Object to apply triggered i.e. on right correcturl mouse button
        /// </summary>
        ContextMenu ContextMenu { set; }
    }

    /// <summary>
    /// Allow custom selected column index upon load of the master/genericlist
    /// </summary>
    public interface IGenericEditableWithCustomDefaultSortColumn
    {
        /// <summary>
        /// Read when the list loads to choose the initial sort column, so it must be a valid column
        /// index.
        /// </summary>
        int DefaultSortColumnIndex { get; }
    }
}
