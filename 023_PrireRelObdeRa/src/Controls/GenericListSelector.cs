/*
 * A two-list picker: the caller hands two ArrayLists of objects to Bind, the control shows them in
 * side-by-side multi-select list boxes, and the user moves selected objects between them with the
 * arrow buttons, a double-click or a context-menu item. Every one of these paths ends in
 * moveToDestination or moveToSource. Those methods change the caller's own lists, optionally
 * re-sort the list receiving items, refill both list boxes through internalbind and then raise
 * DestinationChanged. The SizeChanged handler re-lays out the two panels and the buttons around
 * the control's horizontal centre.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using log4net;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for GenericListSelector.
	/// </summary>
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
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Each list box gets its own context menu holding a single move item, and the Popup
		/// handlers enable that item only while something is selected in that list box.
		/// </summary>
		private ContextMenu CMsource = new ContextMenu();
		private ContextMenu CMdestination = new ContextMenu();
		private MenuItem MIMoveToSource = new MenuItem("Flyt");
		private MenuItem MIMoveToDestination = new MenuItem("Flyt");
		/// <summary>
		/// These hold the very ArrayList instances passed to Bind, so moves change the caller's
		/// collections, and SourceList and DestinationList return them in their current state.
		/// </summary>
		private System.Collections.ArrayList _sourceList;
		private System.Collections.ArrayList _destinationList;
		/// <summary>
		/// When true, the list receiving a move is re-sorted, and the flag is also passed on each
		/// time the list boxes are filled.
		/// </summary>
		private bool _sort = true;
		private string _sourceValueMember, _destinationValueMember; 
		private string _destinationDisplayMember, _sourceDisplayMember;
		/// <summary>
		/// Raised after a move in either direction, with null event args, not only when the
		/// destination gains items.
		/// </summary>
		public event EventHandler DestinationChanged;

		public GenericListSelector()
		{
			InitializeComponent();
			SizeChanged+=new EventHandler(ctrlGenericListSelector_SizeChanged);
			buttonMoveToDestination.Click+=new EventHandler(buttonMoveToDestinationList_Click);
			buttonMoveToSource.Click+=new EventHandler(buttonMoveToSourceList_Click);

			listBoxSource.DoubleClick +=new EventHandler(listBoxSource_DoubleClick);
			listBoxDestination.DoubleClick +=new EventHandler(listBoxDestination_DoubleClick);

			listBoxSource.ContextMenu = CMsource;
			listBoxDestination.ContextMenu = CMdestination;

			// The menus are crossed: the destination list's menu carries the move-to-source item,
			// and the source list's menu carries the move-to-destination item.
			CMdestination.MenuItems.Add(MIMoveToSource);
			CMsource.MenuItems.Add(MIMoveToDestination);

			MIMoveToSource.Click+=new EventHandler(MIMoveToSource_Click);
			MIMoveToDestination.Click+=new EventHandler(MIMoveToDestination_Click);
			CMdestination.Popup+=new EventHandler(CMdestination_Popup);
			CMsource.Popup+=new EventHandler(CMsource_Popup); 
		}


		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing )
		{
			if(disposing && components != null)
			{
				components.Dispose();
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
			this.labelSource.Location = new System.Drawing.Point(0, 0);
			this.labelSource.Name = "labelSource";
			this.labelSource.Size = new System.Drawing.Size(200, 16);
			this.labelSource.TabIndex = 9;
			// 
			// panelSource
			// 
			this.panelSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left)));
			this.panelSource.Controls.AddRange(new System.Windows.Forms.Control[] {
																					  this.labelSource,
																					  this.listBoxSource});
			this.panelSource.Location = new System.Drawing.Point(0, 0);
			this.panelSource.Name = "panelSource";
			this.panelSource.Size = new System.Drawing.Size(200, 316);
			this.panelSource.TabIndex = 10;
			// 
			// panelDestination
			// 
			this.panelDestination.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Right)));
			this.panelDestination.Controls.AddRange(new System.Windows.Forms.Control[] {
																						   this.labelDestination,
																						   this.listBoxDestination});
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
			this.labelDestination.Location = new System.Drawing.Point(0, 0);
			this.labelDestination.Name = "labelDestination";
			this.labelDestination.Size = new System.Drawing.Size(200, 16);
			this.labelDestination.TabIndex = 9;
			// 
			// listBoxDestination
			// 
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
			// GenericListSelector
			// 
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.panelDestination,
																		  this.panelSource,
																		  this.buttonMoveToSource,
																		  this.buttonMoveToDestination});
			this.Name = "GenericListSelector";
			this.Size = new System.Drawing.Size(480, 304);
			this.panelSource.ResumeLayout(false);
			this.panelDestination.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion


		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


		/// <summary>
		/// Must run before any move, because moveToDestination, moveToSource and internalbind read
		/// the lists and member names it stores. It also sets both panel titles and fills both list
		/// boxes, and calling it again rebinds the control to new lists.
		/// </summary>
		public void Bind(string SourceTitle, System.Collections.ArrayList sourceList, string sourceDisplayMember, string sourceValueMember, string DestinationTitle, System.Collections.ArrayList destinationList, string destinationDisplayMember, string destinationValueMember, bool sort)
		{
			_sourceList			= sourceList;
			_sourceValueMember	= sourceValueMember;
			_sourceDisplayMember = sourceDisplayMember;
			
			_destinationList	= destinationList;
			_destinationValueMember = destinationValueMember;
			_destinationDisplayMember = destinationDisplayMember;			
				
			labelSource.Text	= SourceTitle;
			labelDestination.Text = DestinationTitle;

			_sort = sort;

			internalbind(); //fill the listboxes
		}
		

		public System.Collections.ArrayList SourceList
		{
			get {return _sourceList; }
		}

		public System.Collections.ArrayList DestinationList
		{
			get {return _destinationList; }
		}
		

		/// <summary>
		/// Splits the width into two panels with a 100-pixel gutter for the buttons, which sit just
		/// above and just below the vertical centre. With the designer size 480x304, each panel is
		/// 480/2-100 = 140 wide and the destination panel starts at 240. Both buttons are 80 wide
		/// at x=150, with tops at 304/2-20-10 = 122 and 304/2+10 = 162.
		/// </summary>
		private void ctrlGenericListSelector_SizeChanged(object sender, System.EventArgs e)
		{
			panelSource.Left = 0;
			panelSource.Width = (this.Width)/2 - 100;
			
			panelDestination.Width = (this.Width)/2 - 100;
			panelDestination.Left = panelSource.Width + 100;

			buttonMoveToDestination.Height = 20;
			buttonMoveToDestination.Top = (Height)/2 - buttonMoveToDestination.Height-10;
			buttonMoveToDestination.Width = 80;
			buttonMoveToDestination.Left = this.panelSource.Width + 10;

			buttonMoveToSource.Height = 20;
			buttonMoveToSource.Top = (Height/2) + 10;
			buttonMoveToSource.Width = 80;
			buttonMoveToSource.Left = this.panelSource.Width + 10;
		}
		

		/// <summary>
		/// Returns at once when nothing is selected, so in that case neither list changes and no
		/// event is raised.
		/// </summary>
		private void moveToDestination()
		{
			//no selected items
			if (listBoxSource.SelectedItems.Count == 0)
				return;

			// The selection is copied before the lists change, walking it backwards, so unsorted
			// appends arrive reversed: with A, B and C selected top to bottom, the destination
			// gets C, B, A appended.
			System.Collections.ArrayList matchList = new System.Collections.ArrayList();

			for (int i = listBoxSource.SelectedItems.Count - 1; i >= 0; i--)
			{
				object match = listBoxSource.SelectedItems[i];
				matchList.Add(match);
			}

			// The binding managers for both lists are suspended before the lists are edited
			// underneath the list boxes.
			this.BindingContext[_sourceList].SuspendBinding();
			this.BindingContext[_destinationList].SuspendBinding();
			

			foreach (object match in matchList)
			{
				_sourceList.Remove(match);
				_destinationList.Add(match);
			}

			// Only the receiving list is sorted, using a PropertySort built from its display
			// member; the list losing items keeps its order.
			if (_sort)
				_destinationList.Sort(new PrireRel.Framework.PropertySort(_destinationDisplayMember));

			internalbind();
			
			if (DestinationChanged != null)
				DestinationChanged(this,null);
		}

		/// <summary>
		/// Mirror of moveToDestination with the roles swapped; it also raises DestinationChanged.
		/// </summary>
		private void moveToSource()
		{
			//no selected items
			if (listBoxDestination.SelectedItems.Count == 0)
				return;

			System.Collections.ArrayList matchList = new System.Collections.ArrayList();


			for (int i = listBoxDestination.SelectedItems.Count - 1; i >= 0; i--)
			{
				object match = listBoxDestination.SelectedItems[i];
				matchList.Add(match);
			}

			this.BindingContext[_destinationList].SuspendBinding();
			this.BindingContext[_sourceList].SuspendBinding();
			
			foreach (object match in matchList)
			{
				_destinationList.Remove(match);
				_sourceList.Add(match);
			}

			if (_sort)
				_sourceList.Sort(new PrireRel.Framework.PropertySort(_sourceDisplayMember));

			internalbind();

			if (DestinationChanged != null)
				DestinationChanged(this,null);
		}


		/// <summary>
		/// Fills each list box from its list with that list's display and value members, passing
		/// the sort flag and the display member a second time, followed by two nulls.
		/// </summary>
		private void internalbind()
		{
			PrireRel.Framework.Populator.Populate(listBoxSource,_sourceList,_sourceDisplayMember,_sourceValueMember,_sort,_sourceDisplayMember,null,null);
			PrireRel.Framework.Populator.Populate(listBoxDestination,_destinationList,_destinationDisplayMember,_destinationValueMember,_sort,_destinationDisplayMember,null,null);
		}

		private void buttonMoveToDestinationList_Click(object sender, System.EventArgs e)
		{
			moveToDestination();
		}

		private void buttonMoveToSourceList_Click(object sender, System.EventArgs e)
		{
			moveToSource();
		}

		private void listBoxSource_DoubleClick(object sender, System.EventArgs e)
		{
			moveToDestination();
		}

		private void listBoxDestination_DoubleClick(object sender, System.EventArgs e)
		{
			moveToSource();
		}

		private void MIMoveToSource_Click(object sender, System.EventArgs e)
		{
			moveToSource();
		}

		private void MIMoveToDestination_Click(object sender, System.EventArgs e)
		{
			moveToDestination();
		}

		/// <summary>
		/// Runs as the menu opens, so the item's enabled state reflects the selection at that
		/// moment.
		/// </summary>
		private void CMdestination_Popup(object sender, System.EventArgs e)
		{
			if (listBoxDestination.SelectedItems.Count == 0)
				MIMoveToSource.Enabled = false;
			else
				MIMoveToSource.Enabled = true;
		}

		private void CMsource_Popup(object sender, System.EventArgs e)
		{
			if (listBoxSource.SelectedItems.Count == 0)
				MIMoveToDestination.Enabled = false;
			else
				MIMoveToDestination.Enabled = true;
		}
	}
}
