using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads {
	/// <summary>
	/// Argument object used by <see cref="JournalImportThread"/>.<br />
	/// I.e. the input to the import thread
	/// </summary>
	internal class JournalImportThreadArgument {
		enum Properties { ImportListItemList, CreateUsers }
		/// <summary>
		/// Keys appear only once their setter has run. Reading a property first throws
		/// KeyNotFoundException, and CreateUsers has no default false.
		/// </summary>
		private Dictionary<Properties, object> properties = new Dictionary<Properties, object>();

		/// <summary>
		/// The files to import
		/// </summary>
		public List<ImportListItem> ImportListItems {
			// The cast shares the caller's list instance, so changes made to it by the thread are
			// seen through this property.
			get { return (List<ImportListItem>)properties[Properties.ImportListItemList]; }
			set { properties[Properties.ImportListItemList] = value; }
		}

		/// <summary>
		/// Whether to create users from the scoreDK data
		/// </summary>
		public bool CreateUsers {
			get { return (bool)properties[Properties.CreateUsers]; }
			set { properties[Properties.CreateUsers] = value; }
		}
	}
}
