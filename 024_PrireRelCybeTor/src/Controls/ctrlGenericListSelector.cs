/*
 * Lets the user move objects between two caller-supplied ArrayLists, which are shown side by side
 * in two multi-select list boxes. Bind stores the lists, their display and value member names and
 * a sort flag, then internalbind fills both boxes. Buttons, double-clicks, context-menu items and
 * drag-and-drop all end in moveToDestination or moveToSource. Those methods move the chosen
 * objects between the shared lists, re-sort the receiving list when sorting is on, rebind both
 * boxes and raise DestinationChanged. The lists are changed in place, so the caller's references
 * and both list properties see every move.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using PrireRel.Framework;
using log4net;
using PropertySort = PrireRel.Framework.PropertySort;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Summary description for ctrlGenericListSelector.
	/// </summary>
	public class ctrlGenericListSelector : System.Windows.Forms.UserControl
	{
		#region Designer controls
		private System.Windows.Forms.ListBox listBoxSource;
		private PrireRel.Controls.Button buttonMoveToSource;
		private PrireRel.Controls.Button buttonMoveToDestination;
		private PrireRel.Controls.Label labelSource;
		private PrireRel.Controls.Panel panelSource;
		private PrireRel.Controls.Panel panelDestination;
		private PrireRel.Controls.Label labelDestination;
		private System.Windows.Forms.ListBox listBoxDestination;
		private System.ComponentModel.Container components = null;
		#endregion

		/// <summary>
		/// Each list box gets its own context menu with one item that moves its selection to the
		/// other side; the Popup handlers enable that item only while something is selected.
		/// </summary>
		private ContextMenu CMsource = new ContextMenu();
		private ContextMenu CMdestination = new ContextMenu();

		private MenuItem MIMoveToSource = new MenuItem("Flyt");
		private MenuItem MIMoveToDestination = new MenuItem("Flyt");

		/// <summary>
		/// These are the very lists passed to Bind, not copies, and every move path dereferences
		/// them, so Bind must run before the user can move anything.
		/// </summary>
		private ArrayList _sourceList;
		private ArrayList _destinationList;

		private string _sourceValueMember;
		private string _destinationValueMember;

		private string _destinationDisplayMember;
		private string _sourceDisplayMember;

		/// <summary>
		/// Controls both whether the receiving list is re-sorted after a move and the sort flag
		/// handed to Populator; Bind overwrites this default.
		/// </summary>
		private bool _sort = true;

		/// <summary>
		/// Raised after a move in either direction once both boxes are rebound, with null event
		/// arguments.
		/// </summary>
		public event EventHandler DestinationChanged;

		public ctrlGenericListSelector()
		{
			InitializeComponent();

			// Every input path leads to the same two move methods: buttons and double-clicks call
			// them directly, context menus call them through their items, and drag-and-drop
			// reaches them through the MouseDown, DragEnter and DragDrop handlers on both boxes.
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

			CMdestination.Popup +=new EventHandler(CMdestination_Popup);
			CMsource.Popup +=new EventHandler(CMsource_Popup);

			listBoxSource.DragEnter +=new DragEventHandler(listBoxSource_DragEnter);
			listBoxDestination.DragEnter +=new DragEventHandler(listBoxDestination_DragEnter);

			listBoxSource.DragDrop +=new DragEventHandler(listBoxSource_DragDrop);
			listBoxDestination.DragDrop +=new DragEventHandler(listBoxDestination_DragDrop);
			listBoxSource.MouseDown +=new MouseEventHandler(listBoxSource_MouseDown);
			listBoxDestination.MouseDown +=new MouseEventHandler(listBoxDestination_MouseDown);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		//*********************************************************************
		//*********************************************************************
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.listBoxSource = new System.Windows.Forms.ListBox();
            this.buttonMoveToSource = new PrireRel.Controls.Button();
            this.buttonMoveToDestination = new PrireRel.Controls.Button();
            this.labelSource = new PrireRel.Controls.Label();
            this.panelSource = new PrireRel.Controls.Panel();
            this.panelDestination = new PrireRel.Controls.Panel();
            this.labelDestination = new PrireRel.Controls.Label();
            this.listBoxDestination = new System.Windows.Forms.ListBox();
            this.panelSource.SuspendLayout();
            this.panelDestination.SuspendLayout();
            this.SuspendLayout();
            // 
            // listBoxSource
            // 
            this.listBoxSource.AllowDrop = true;
            this.listBoxSource.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                | System.Windows.Forms.AnchorStyles.Left) 
                | System.Windows.Forms.AnchorStyles.Right)));
            this.listBoxSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.listBoxSource.Location = new System.Drawing.Point(0, 16);
            this.listBoxSource.Name = "listBoxSource";
            this.listBoxSource.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
            this.listBoxSource.Size = new System.Drawing.Size(200, 288);
            this.listBoxSource.TabIndex = 5;
            // 
            // buttonMoveToSource
            // 
            this.buttonMoveToSource.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
            this.buttonMoveToSource.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonMoveToSource.Location = new System.Drawing.Point(208, 152);
            this.buttonMoveToSource.Name = "buttonMoveToSource";
            this.buttonMoveToSource.Size = new System.Drawing.Size(64, 20);
            this.buttonMoveToSource.TabIndex = 8;
            this.buttonMoveToSource.Text = "<<";
            // 
            // buttonMoveToDestination
            // 
            this.buttonMoveToDestination.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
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
            this.panelSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                | System.Windows.Forms.AnchorStyles.Left)));
            this.panelSource.Controls.Add(this.labelSource);
            this.panelSource.Controls.Add(this.listBoxSource);
            this.panelSource.Location = new System.Drawing.Point(0, 0);
            this.panelSource.Name = "panelSource";
            this.panelSource.Size = new System.Drawing.Size(200, 316);
            this.panelSource.TabIndex = 10;
            // 
            // panelDestination
            // 
            this.panelDestination.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                | System.Windows.Forms.AnchorStyles.Right)));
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
            this.listBoxDestination.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                | System.Windows.Forms.AnchorStyles.Left) 
                | System.Windows.Forms.AnchorStyles.Right)));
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
		/// Stores the lists and their member names, sets the titles and fills both boxes; calling
		/// it again replaces all of them.
		/// </summary>
		public void Bind(string SourceTitle, ArrayList sourceList, string sourceDisplayMember, string sourceValueMember, 
							string DestinationTitle, ArrayList destinationList, string destinationDisplayMember, string destinationValueMember, bool sort)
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

		public ArrayList SourceList
		{
			get
			{
				return _sourceList;
			}
		}

		public ArrayList DestinationList
		{
			get
			{
				return _destinationList;
			}
		}

		//*********************************************************************
		//*********************************************************************
		// Gui Event Handlers
		//*********************************************************************
		//*********************************************************************
		
		/// <summary>
		/// This event handler handles the resizing of this control
		/// </summary>
		private void ctrlGenericListSelector_SizeChanged(object sender, EventArgs e)
		{
			// Splits the width into two equal panels around a 100-pixel gap for the buttons. At
			// 480 wide each panel is 480 / 2 - 100 = 140, the destination panel starts at 240, and
			// the 80-wide buttons start at 150, leaving 10 pixels on either side. At 304 high the
			// >> button sits at 304 / 2 - 20 - 10 = 122 and << at 162.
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

		private void moveToDestination(ArrayList removeList)
		{
			if (removeList == null)
			{
				// With no explicit list the selection is used, and an empty selection ends the
				// move before anything is suspended, changed or raised.
				if (listBoxSource.SelectedItems.Count == 0)
				{ // No items to act upon
					return;
				}

				removeList = new ArrayList(listBoxSource.SelectedItems);
			}

			this.BindingContext[_sourceList].SuspendBinding();
			this.BindingContext[_destinationList].SuspendBinding();

			foreach (object filterItem in removeList)
			{
				// Remove drops the first equal element and does nothing if none matches, while Add
				// always appends, so an item not found in the source still lands in the
				// destination.
				_sourceList.Remove(filterItem);
				_destinationList.Add(filterItem);
			}
			if (_sort)
			{
				// Only the receiving list is sorted, with a PropertySort built from its display
				// member name; the giving list keeps its order minus the moved items.
				_destinationList.Sort(new PropertySort(_destinationDisplayMember));
			}
			internalbind();

			// After internalbind
			if (DestinationChanged != null)
			{
				DestinationChanged(this, null);
			}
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
		/// Mirrors moveToDestination with the roles swapped: the destination selection is the
		/// default set and the source list is re-sorted. DestinationChanged is still raised,
		/// because the destination lost items.
		/// </summary>
		private void moveToSource(ArrayList removeList)
		{
			if (removeList == null)
			{
				if (listBoxDestination.SelectedItems.Count == 0)
				{ // No items to act upon
					return;
				}

				removeList = new ArrayList(listBoxDestination.SelectedItems);
			}
			
			this.BindingContext[_destinationList].SuspendBinding();
			this.BindingContext[_sourceList].SuspendBinding();

			foreach (object filterItem in removeList)
			{
				_destinationList.Remove(filterItem);
				_sourceList.Add(filterItem);
			}
			if (_sort)
			{
				_sourceList.Sort(new PropertySort(_sourceDisplayMember));
			}
			internalbind();

			// After internalbind
			if (DestinationChanged != null)
			{
				DestinationChanged(this, null);
			}
		}
		/// <summary>
		/// Repopulates both boxes from the current list contents, passing each side's display
		/// member both as the member to show and alongside the sort flag.
		/// </summary>
		private void internalbind()
		{
			Populator.Populate(listBoxSource, _sourceList, _sourceDisplayMember, _sourceValueMember,
				_sort, _sourceDisplayMember);

			Populator.Populate(listBoxDestination, _destinationList, _destinationDisplayMember, _destinationValueMember,
				_sort, _destinationDisplayMember);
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

		private void CMdestination_Popup(object sender, EventArgs e)
		{
			if (listBoxDestination.SelectedItems.Count == 0)
			{
				MIMoveToSource.Enabled = false;
				return;
			}

			MIMoveToSource.Enabled = true;
		}

		private void CMsource_Popup(object sender, EventArgs e)
		{
			if (listBoxSource.SelectedItems.Count == 0)
			{
				MIMoveToDestination.Enabled = false;
				return;
			}

			MIMoveToDestination.Enabled = true;
		}

		private void listBoxSource_DragEnter(object sender, DragEventArgs e)
		{
            // A box accepts a drop only when the data carries the format named after the other
            // box's marker class, so a drag within one box gets no Move effect.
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
		/// These empty ArrayList subclasses act as tags: DoDragDrop stores the object under its
		/// type's full name, which tells the DragEnter handlers which box started the drag.
		/// </summary>
		private class ItemsFromSource : ArrayList
		{}
		private class ItemsFromDestination : ArrayList
		{}

		private void listBoxSource_DragDrop(object sender, DragEventArgs e)
		{
            // The dropped list goes straight to the move method, which then skips its own
            // selection check.
            ArrayList droppedItems = (ArrayList)e.Data.GetData(typeof(ArrayList));

			moveToSource(droppedItems);
		}

		private void listBoxDestination_DragDrop(object sender, DragEventArgs e)
		{
            ArrayList droppedItems = (ArrayList)e.Data.GetData(typeof(ArrayList));

			moveToDestination(droppedItems);
		}

		private void listBoxDestination_MouseDown(object sender, MouseEventArgs e)
		{
			if (listBoxDestination.SelectedItems.Count == 0)
			{
				return;
			}
			// Only a single click starts a drag, which leaves a double click to the DoubleClick
			// handler, and an empty selection starts none.
			if (e.Clicks == 1)
			{
				ItemsFromDestination item = new ItemsFromDestination();
				
				item.AddRange(listBoxDestination.SelectedItems);
				
				this.DoDragDrop(item, DragDropEffects.Move);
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
				ItemsFromSource item = new ItemsFromSource();
				item.AddRange(listBoxSource.SelectedItems);
				this.DoDragDrop(item, DragDropEffects.Move);

			}

		}

        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
