/*
 * Provides a two-list picker control in which items move between a source list and a destination
 * list. Each list box shows an ArrayList supplied to Bind. Buttons, double-clicks, context menus
 * and drag-and-drop all lead to moveToDestination or moveToSource. These move the selected or
 * dropped objects between the two ArrayLists, optionally sort the receiving list by its display
 * member, and refill both list boxes through internalbind. DestinationChanged is raised after
 * every move in either direction, so Bind must run before any move can take place.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.Framework;
using PropertySort = PrireRel.Framework.PropertySort;

namespace PrireRel.Controls
{
	public class GenericListSelector : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.ListBox listBoxSource;
		private System.Windows.Forms.Button buttonMoveToSource;
		private System.Windows.Forms.Button buttonMoveToDestination;
		private System.Windows.Forms.Label labelSource;
		private System.Windows.Forms.Panel panelSource;
		private System.Windows.Forms.Panel panelDestination;
		private System.Windows.Forms.Label labelDestination;
		private System.Windows.Forms.ListBox listBoxDestination;
		/// <summary>
		/// The same ArrayList instances passed to Bind; moves edit them in place, so the caller's
		/// lists change too.
		/// </summary>
		private System.Collections.ArrayList _sourceList;
		private System.Collections.ArrayList _destinationList;
		private string _sourceValueMember;
		private string _destinationValueMember;
		private string _destinationDisplayMember;
		private string _sourceDisplayMember;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Marker type for a drag started in the source list; its full type name is the drag data
		/// format that listBoxDestination_DragEnter looks for.
		/// </summary>
		private class ItemsFromSource : ArrayList
		{
			public ItemsFromSource()
			{
			}
		}

		/// <summary>
		/// Marker type for a drag from the destination list, checked by listBoxSource_DragEnter, so
		/// a list accepts drops only from the other list.
		/// </summary>
		private class ItemsFromDestination : ArrayList
		{
			public ItemsFromDestination()
			{
			}
		}

		System.Windows.Forms.ContextMenu CMsource = new System.Windows.Forms.ContextMenu();
		System.Windows.Forms.ContextMenu CMdestination = new System.Windows.Forms.ContextMenu();
		System.Windows.Forms.MenuItem MIMoveToSource = new MenuItem("Flyt");
		System.Windows.Forms.MenuItem MIMoveToDestination = new MenuItem("Flyt");
		/// <summary>
		/// Controls both sorting after a move and the sort flag handed to Populator; Bind
		/// overwrites it.
		/// </summary>
		private bool _sort = true;

		public GenericListSelector()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
			this.SizeChanged += new EventHandler(ctrlGenericListSelector_SizeChanged);

			buttonMoveToDestination.Click += new EventHandler(buttonMoveToDestinationList_Click);
			buttonMoveToSource.Click += new EventHandler(buttonMoveToSourceList_Click);
			listBoxSource.DoubleClick += new EventHandler(listBoxSource_DoubleClick);
			listBoxDestination.DoubleClick += new EventHandler(listBoxDestination_DoubleClick);

			listBoxSource.ContextMenu = CMsource;
			listBoxDestination.ContextMenu = CMdestination;

			CMdestination.MenuItems.Add(MIMoveToSource);
			CMsource.MenuItems.Add(MIMoveToDestination);

			MIMoveToSource.Click += new EventHandler(MIMoveToSource_Click);
			MIMoveToDestination.Click += new EventHandler(MIMoveToDestination_Click);
			CMdestination.Popup += new EventHandler(CMdestination_Popup);
			CMsource.Popup += new EventHandler(CMsource_Popup);

			listBoxSource.DragEnter += new System.Windows.Forms.DragEventHandler(listBoxSource_DragEnter);
			listBoxDestination.DragEnter += new System.Windows.Forms.DragEventHandler(listBoxDestination_DragEnter);
			listBoxSource.DragDrop += new System.Windows.Forms.DragEventHandler(listBoxSource_DragDrop);
			listBoxDestination.DragDrop += new System.Windows.Forms.DragEventHandler(listBoxDestination_DragDrop);
			listBoxSource.MouseDown += new System.Windows.Forms.MouseEventHandler(listBoxSource_MouseDown);
			listBoxDestination.MouseDown += new System.Windows.Forms.MouseEventHandler(listBoxDestination_MouseDown);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}


		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.listBoxSource = new System.Windows.Forms.ListBox();
			this.buttonMoveToSource = new System.Windows.Forms.Button();
			this.buttonMoveToDestination = new System.Windows.Forms.Button();
			this.labelSource = new System.Windows.Forms.Label();
			this.panelSource = new System.Windows.Forms.Panel();
			this.panelDestination = new System.Windows.Forms.Panel();
			this.labelDestination = new System.Windows.Forms.Label();
			this.listBoxDestination = new System.Windows.Forms.ListBox();
			this.panelSource.SuspendLayout();
			this.panelDestination.SuspendLayout();
			this.SuspendLayout();
			// 
			// listBoxSource
			// 
			this.listBoxSource.AllowDrop = true;
			this.listBoxSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.listBoxSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.listBoxSource.Location = new System.Drawing.Point(0, 16);
			this.listBoxSource.Name = "listBoxSource";
			this.listBoxSource.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
			this.listBoxSource.Size = new System.Drawing.Size(200, 288);
			this.listBoxSource.TabIndex = 5;
			// 
			// buttonMoveToSource
			// 
			this.buttonMoveToSource.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonMoveToSource.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonMoveToSource.Location = new System.Drawing.Point(208, 152);
			this.buttonMoveToSource.Name = "buttonMoveToSource";
			this.buttonMoveToSource.Size = new System.Drawing.Size(64, 20);
			this.buttonMoveToSource.TabIndex = 8;
			this.buttonMoveToSource.Text = "<<";
			// 
			// buttonMoveToDestination
			// 
			this.buttonMoveToDestination.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonMoveToDestination.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonMoveToDestination.Location = new System.Drawing.Point(208, 120);
			this.buttonMoveToDestination.Name = "buttonMoveToDestination";
			this.buttonMoveToDestination.Size = new System.Drawing.Size(64, 20);
			this.buttonMoveToDestination.TabIndex = 7;
			this.buttonMoveToDestination.Text = ">>";
			// 
			// labelSource
			// 
			this.labelSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.labelSource.BackColor = System.Drawing.Color.Transparent;
			this.labelSource.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelSource.Location = new System.Drawing.Point(0, 0);
			this.labelSource.Name = "labelSource";
			this.labelSource.Size = new System.Drawing.Size(200, 16);
			this.labelSource.TabIndex = 9;
			// 
			// panelSource
			// 
			this.panelSource.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left));
			this.panelSource.Controls.Add(this.labelSource);
			this.panelSource.Controls.Add(this.listBoxSource);
			this.panelSource.Location = new System.Drawing.Point(0, 0);
			this.panelSource.Name = "panelSource";
			this.panelSource.Size = new System.Drawing.Size(200, 316);
			this.panelSource.TabIndex = 10;
			// 
			// panelDestination
			// 
			this.panelDestination.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.panelDestination.Controls.Add(this.labelDestination);
			this.panelDestination.Controls.Add(this.listBoxDestination);
			this.panelDestination.Location = new System.Drawing.Point(280, 0);
			this.panelDestination.Name = "panelDestination";
			this.panelDestination.Size = new System.Drawing.Size(200, 316);
			this.panelDestination.TabIndex = 11;
			// 
			// labelDestination
			// 
			this.labelDestination.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.labelDestination.BackColor = System.Drawing.Color.Transparent;
			this.labelDestination.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelDestination.Location = new System.Drawing.Point(0, 0);
			this.labelDestination.Name = "labelDestination";
			this.labelDestination.Size = new System.Drawing.Size(200, 16);
			this.labelDestination.TabIndex = 9;
			// 
			// listBoxDestination
			// 
			this.listBoxDestination.AllowDrop = true;
			this.listBoxDestination.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right));
			this.listBoxDestination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.listBoxDestination.Location = new System.Drawing.Point(0, 16);
			this.listBoxDestination.Name = "listBoxDestination";
			this.listBoxDestination.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
			this.listBoxDestination.Size = new System.Drawing.Size(200, 288);
			this.listBoxDestination.TabIndex = 5;
			// 
			// ctrlGenericListSelector
			// 
			this.Controls.Add(this.panelDestination);
			this.Controls.Add(this.panelSource);
			this.Controls.Add(this.buttonMoveToSource);
			this.Controls.Add(this.buttonMoveToDestination);
			this.Name = "ctrlGenericListSelector";
			this.Size = new System.Drawing.Size(480, 304);
			this.panelSource.ResumeLayout(false);
			this.panelDestination.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Stores the list references and member names, sets the titles, and fills both list boxes;
		/// the lists are kept by reference, not copied.
		/// </summary>
		public void Bind(string SourceTitle, ArrayList sourceList, string sourceDisplayMember, string sourceValueMember, string DestinationTitle, ArrayList destinationList, string destinationDisplayMember, string destinationValueMember, bool sort)
		{
			_sourceList = sourceList;
			_sourceValueMember = sourceValueMember;
			_sourceDisplayMember = sourceDisplayMember;
			_destinationList = destinationList;
			_destinationValueMember = destinationValueMember;
			_destinationDisplayMember = destinationDisplayMember;
			labelSource.Text = SourceTitle;
			labelDestination.Text = DestinationTitle;
			_sort = sort;
			internalbind();
		}

		/// <summary>
		/// Returns the bound object itself, which reflects every move made since Bind.
		/// </summary>
		public ArrayList SourceList
		{
			get { return _sourceList; }
		}

		public ArrayList DestinationList
		{
			get { return _destinationList; }
		}

		/// <summary>
		/// Splits the width into two panels with a 100 pixel gap holding the 80 pixel buttons. For
		/// example, a width of 480 gives panels of 140, the destination at Left 240, and buttons
		/// from 150 to 230. A height of 304 puts "&gt;&gt;" at Top 122 and "&lt;&lt;" at Top 162.
		/// </summary>
		private void ctrlGenericListSelector_SizeChanged(object sender, EventArgs e)
		{
			panelSource.Left = 0;
			panelSource.Width = this.Width / 2 - 100;
			panelDestination.Width = this.Width / 2 - 100;
			panelDestination.Left = panelSource.Width + 100;

			buttonMoveToDestination.Height = 20;
			buttonMoveToDestination.Top = this.Height / 2 - buttonMoveToDestination.Height - 10;
			buttonMoveToDestination.Width = 80;
			buttonMoveToDestination.Left = panelSource.Width + 10;
			buttonMoveToSource.Height = 20;
			buttonMoveToSource.Top = this.Height / 2 + 10;
			buttonMoveToSource.Width = 80;
			buttonMoveToSource.Left = panelSource.Width + 10;
		}

		/// <summary>
		/// A null removeList means use the current source selection; a drop passes its own list.
		/// With nothing selected, nothing happens and no event is raised.
		/// </summary>
		private void moveToDestination(ArrayList removeList)
		{
			if (removeList == null)
			{
				if (listBoxSource.SelectedItems.Count == 0)
				{
					return;
				}

				// Snapshot the selection so the loop runs over a fixed list while the backing
				// lists and list boxes change.
				removeList = new ArrayList(listBoxSource.SelectedItems); ;
			}

			BindingContext[_sourceList].SuspendBinding();
			BindingContext[_destinationList].SuspendBinding();

			foreach (object o in removeList)
			{
				// ArrayList.Remove drops only the first item equal to o and ignores a missing one,
				// yet o is still added to the destination.
				_sourceList.Remove(o);
				_destinationList.Add(o);
			}

			if (_sort)
			{
				// Only the receiving list is re-sorted; the source list keeps its order minus the
				// moved items.
				_destinationList.Sort(new PropertySort(_destinationDisplayMember));
			}

			// Both list boxes are refilled after every move, as both backing lists changed.
			internalbind();
			OnDestinationChanged(EventArgs.Empty);
		}

		private void moveToSource()
		{
			moveToSource(null);
		}

		private void moveToDestination()
		{
			moveToDestination(null);
		}

		/// <summary>
		/// Mirror of moveToDestination, with the same null fallback to the current selection in
		/// listBoxDestination.
		/// </summary>
		private void moveToSource(ArrayList removeList)
		{
			if (removeList == null)
			{
				if (listBoxDestination.SelectedItems.Count == 0)
				{
					return;
				}

				removeList = new ArrayList(listBoxDestination.SelectedItems); ;
			}

			BindingContext[_destinationList].SuspendBinding();
			BindingContext[_sourceList].SuspendBinding();

			foreach (object o in removeList)
			{
				_destinationList.Remove(o);
				_sourceList.Add(o);
			}

			if (_sort)
			{
				_sourceList.Sort(new PropertySort(_sourceDisplayMember));
			}

			internalbind();

			// This direction raises the event directly with null arguments, so an override of
			// OnDestinationChanged does not run for moves back to the source.
			if (DestinationChanged != null)
				DestinationChanged(this, null);
		}

		/// <summary>
		/// Each list box is filled from its own list, display and value members; the display member
		/// is also passed as the sort key.
		/// </summary>
		private void internalbind()
		{
			Populator.Populate(listBoxSource, _sourceList, _sourceDisplayMember, _sourceValueMember, _sort, _sourceDisplayMember, null, null);
			Populator.Populate(listBoxDestination, _destinationList, _destinationDisplayMember, _destinationValueMember, _sort, _destinationDisplayMember, null, null);
		}

		private void buttonMoveToDestinationList_Click(object sender, EventArgs e)
		{
			moveToDestination();
		}

		private void buttonMoveToSourceList_Click(object sender, EventArgs e)
		{
			moveToSource();
		}

		private void listBoxSource_DoubleClick(object sender, EventArgs e)
		{
			moveToDestination();
		}

		private void listBoxDestination_DoubleClick(object sender, EventArgs e)
		{
			moveToSource();
		}

		private void MIMoveToSource_Click(object sender, EventArgs e)
		{
			moveToSource();
		}

		private void MIMoveToDestination_Click(object sender, EventArgs e)
		{
			moveToDestination();
		}

		/// <summary>
		/// Enables the menu's move item only when the destination has a selection, so the menu
		/// cannot start an empty move.
		/// </summary>
		private void CMdestination_Popup(object sender, EventArgs e)
		{
			if (listBoxDestination.SelectedItems.Count == 0)
			{
				MIMoveToSource.Enabled = false;
			}
			else
			{
				MIMoveToSource.Enabled = true;
			}
		}

		private void CMsource_Popup(object sender, EventArgs e)
		{
			if (listBoxSource.SelectedItems.Count == 0)
			{
				MIMoveToDestination.Enabled = false;
			}
			else
			{
				MIMoveToDestination.Enabled = true;
			}
		}

		/// <summary>
		/// The effect stays at its default unless the data carries the destination marker format,
		/// so the source list refuses drops from itself or from other sources.
		/// </summary>
		private void listBoxSource_DragEnter(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(typeof(ItemsFromDestination).FullName, false))
			{
				e.Effect = DragDropEffects.Move;
			}
		}

		private void listBoxDestination_DragEnter(object sender, DragEventArgs e)
		{
			if (e.Data.GetDataPresent(typeof(ItemsFromSource).FullName, false))
			{
				e.Effect = DragDropEffects.Move;
			}
		}

		/// <summary>
		/// Passes the dropped payload as the removeList; if it comes back null, moveToSource falls
		/// back to the destination selection.
		/// </summary>
		private void listBoxSource_DragDrop(object sender, DragEventArgs e)
		{
			ArrayList Items = (ArrayList)e.Data.GetData(typeof(ArrayList));
			moveToSource(Items);
		}

		private void listBoxDestination_DragDrop(object sender, DragEventArgs e)
		{
			ArrayList Items = (ArrayList)e.Data.GetData(typeof(ArrayList));
			moveToDestination(Items);
		}

		private void listBoxDestination_MouseDown(object sender, MouseEventArgs e)
		{
			if (listBoxDestination.SelectedItems.Count == 0)
			{
				return;
			}

			// Only a single click starts a drag, so a double-click still reaches the DoubleClick
			// handler that moves the items.
			if (e.Clicks == 1)
			{
				ItemsFromDestination Items = new ItemsFromDestination();

				// The selection is copied into the marker list, whose type name tags where the
				// drag came from.
				Items.AddRange(listBoxDestination.SelectedItems);

				DoDragDrop(Items, DragDropEffects.Move);
			}
		}

		private void listBoxSource_MouseDown(object sender, MouseEventArgs e)
		{
			if (listBoxSource.SelectedItems.Count == 0)
			{
				return;
			}

			if (e.Clicks == 1)
			{
				ItemsFromSource Items = new ItemsFromSource();

				Items.AddRange(listBoxSource.SelectedItems);

				DoDragDrop(Items, DragDropEffects.Move);
			}
		}

		public event System.EventHandler DestinationChanged;

		/// <summary>
		/// Called only by moveToDestination, with EventArgs.Empty.
		/// </summary>
		protected virtual void OnDestinationChanged(EventArgs e)
		{
			DestinationChanged?.Invoke(this, e);
		}
	}
}
