/*
*
* Provides a way of handling a number of X-ray images belonging to a specific patient.
*
* Included here is a list view which stores all of the images present in the journal. 
* Each item inside this list can be selected by selecting it in the list view. This results
* in the insertion of the selected image into one of two pictureboxes.
*
* This could be enough, if it wasn't for the fact that we also wanted the user to be able to
* flip through the images. We solved this by implementing a structure which tracks which image
* is currently occupying which picturebox, and makes sure to check that no attempts to flip outside
* the boundaries of the list are made.
*
* A fair warning when altering this class: This class depends on several structures being kept in synch.
* 
* These structures are:
*
*    - ArrayList   : _imageList				// Stores images (images)
*    - ListView    : _imageNamesListView	// Stores imageheaders
*    - ImageInfo                        // Stores image attributes pulled from X-ray database
*                                       // and is also a click-handle for an open image
*
*/

using System;
using System.IO;
using System.Collections;
using System.Windows.Forms;
using System.Drawing;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.UI.XRaySchema
{

	/// <summary>
	/// TAK xray component
	/// </summary>
	public class XRayControl : System.Windows.Forms.UserControl
	{

		/// <summary>
		/// XRay imagename header
		/// </summary>
		private System.Windows.Forms.ColumnHeader imageName;

		/// <summary>
		/// Right panel 
		/// </summary>
		private PrireRel.Controls.Panel panel1;

		/// <summary>
		/// Left panel
		/// </summary>
		private PrireRel.Controls.Panel panel2;

		/// <summary>
		/// Date time picker for left image
		/// </summary>
		private PrireRel.Controls.DateTimePicker _dateTimePickerLeft;

		/// <summary>
		/// Date time picker for right image
		/// </summary>
		private PrireRel.Controls.DateTimePicker _dateTimePickerRight;

		/// <summary>
		/// Left image to be displayed
		/// </summary>
		private PictureControl _pictureBoxLeft;

		/// <summary>
		/// Right image to be displayed
		/// </summary>
		private PictureControl _pictureBoxRight;

		/// <summary>
		/// Left image notes
		/// </summary>
		private PrireRel.Controls.TextBox _textBoxLeft;

		/// <summary>
		/// Right image notes
		/// </summary>
		private PrireRel.Controls.TextBox _textBoxRight;

		/// <summary>
		/// Stores all images for quick access
		/// </summary>
		private ArrayList _imageList;

		/// <summary>
		/// Lists every image present in journal
		/// </summary>
		private PrireRel.Controls.ListView _imageNamesListView;

		/// <summary>
		/// Create new image button
		/// </summary>
		private PrireRel.Controls.Button _createNewImageButton;

		/// <summary>
		/// Delete image button
		/// </summary>
		private PrireRel.Controls.Button _removeImageButton;

		/// <summary>
		/// Image carrousel buttons
		/// </summary>
		private PrireRel.Controls.Button _forwardButton;
		private PrireRel.Controls.Button _backwardButton;

		/// <summary>
		/// Designer variable
		/// </summary>
		private System.ComponentModel.IContainer components;
		private PrireRel.Controls.GroupBox _imagesBox;

		/// <summary>
		/// Information storage on what images are currently displayed
		/// </summary>
		private ImageInfo _leftOccupied;
		private ImageInfo _rightOccupied;

		/// <summary>
		/// Index for left and right image
		/// </summary>
		private int _left;
		private int _right;

		/// <summary>
		/// Export menu to be displayed when a 
		/// right mouse click is performed by
		/// both the pictureboxes
		/// </summary>
		private MenuItem _exportMenu;
		ContextMenu _leftExportContextMenu;
		private MenuItem _rightExport;
		ContextMenu _rightExportContextMenu;
		private ColumnHeader category;
		private ColumnHeader date;

		/// <summary>
		/// Event sent when _createNewImageButton is clicked
		/// </summary>
		public event EventHandler _addNewImage;

		/// <summary>
		/// Event sent when M41 is to be launched
		/// </summary>
		public event EventHandler _M41clicked;

		public delegate void ImageEvent(object sender, UicEventArgs args);

		/// <summary>
		/// Event sent when a request to open a range of images 
		/// </summary>
		public event ImageEvent _openImage;

		/// <summary>
		/// Event sent when an image is to be deleted
		/// </summary>
		public event ImageEvent _deleteImage;

		/// <summary>
		/// Event used to export an image as a JPEG
		/// </summary>
		public event ImageEvent _exportImage;

		/// <summary>
		/// When changes have been happened to the control
		/// </summary>
		public event EventHandler _formDirty;

		/// <summary>
		/// Suppresses the dirty notification while the control itself changes the displayed images
		/// </summary>
		bool _reallyDirty = true;

		/// <summary>
		/// Constructor
		/// </summary>
		public XRayControl()
		{
			InitializeComponent();

			// Replaces the list filled in InitializeComponent, so _imageList starts empty.
			_imageList = new ArrayList();
			_leftOccupied = _rightOccupied = null;
			// -1 marks an empty box; the double-click handlers return early on it.
			_left = _right = -1;

			_backwardButton.Enabled = false;
			_forwardButton.Enabled = false;
			_removeImageButton.Enabled = false;
		}

		/// <summary>
		/// Cleanup
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary>
		/// The initialization of the control
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();

			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(XRayControl));

			_imageNamesListView = new PrireRel.Controls.ListView();

			imageName = new System.Windows.Forms.ColumnHeader();
			category = new System.Windows.Forms.ColumnHeader();
			date = new System.Windows.Forms.ColumnHeader();
			_createNewImageButton = new PrireRel.Controls.Button();
			_removeImageButton = new PrireRel.Controls.Button();
			panel1 = new PrireRel.Controls.Panel();
			panel2 = new PrireRel.Controls.Panel();
			_textBoxRight = new PrireRel.Controls.TextBox();
			_textBoxLeft = new PrireRel.Controls.TextBox();
			_pictureBoxRight = new PictureControl();
			_rightExportContextMenu = new ContextMenu();
			_rightExport = new MenuItem();
			_pictureBoxLeft = new PictureControl();
			_leftExportContextMenu = new ContextMenu();
			_exportMenu = new MenuItem();
			_dateTimePickerRight = new PrireRel.Controls.DateTimePicker();
			_dateTimePickerLeft = new PrireRel.Controls.DateTimePicker();
			_forwardButton = new PrireRel.Controls.Button();
			_backwardButton = new PrireRel.Controls.Button();
			_imageList = new ArrayList();
			foreach (Object o in components.Components)
			{
				_imageList.Add(o);
			}
			_imagesBox = new PrireRel.Controls.GroupBox();
			panel1.SuspendLayout();
			panel2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(_pictureBoxRight)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(_pictureBoxLeft)).BeginInit();
			_imagesBox.SuspendLayout();
			this.SuspendLayout();
			// 
			// _imageNamesListView
			// 
			this._imageNamesListView.AllowColumnReorder = true;
			this._imageNamesListView.AllowColumnToggling = false;
			this._imageNamesListView.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this._imageNamesListView.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
			this._imageNamesListView.CheckChangeOnDoubleClick = true;
			this._imageNamesListView.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("_imageNamesListView.CheckedDataObjects")));
			this._imageNamesListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																								  this.imageName,
																								  this.category,
																								  this.date});
			this._imageNamesListView.ConfigName = "";
			this._imageNamesListView.DataList = null;
			this._imageNamesListView.DefaultSortedColumnIndex = 0;
			this._imageNamesListView.EnableSearch = false;
			this._imageNamesListView.Font = new System.Drawing.Font("Verdana", 8F);
			this._imageNamesListView.FullRowSelect = true;
			this._imageNamesListView.GridLines = true;
			this._imageNamesListView.ListViewFormat = null;
			this._imageNamesListView.Location = new System.Drawing.Point(6, 8);
			this._imageNamesListView.MultiSelect = false;
			this._imageNamesListView.Name = "_imageNamesListView";
			this._imageNamesListView.SelectedDataObject = null;
			this._imageNamesListView.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("_imageNamesListView.SelectedDataObjects")));
			this._imageNamesListView.Size = new System.Drawing.Size(184, 222);
			this._imageNamesListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this._imageNamesListView.StatusMessageHandler = null;
			this._imageNamesListView.TabIndex = 0;
			this._imageNamesListView.UseColoredList = false;
			this._imageNamesListView.UseCompatibleStateImageBehavior = false;
			this._imageNamesListView.View = System.Windows.Forms.View.Details;
			this._imageNamesListView.Click += new System.EventHandler(this.OnRowClicked);
			this._imageNamesListView.KeyUp += new System.Windows.Forms.KeyEventHandler(this.OnKeyUp);
			this._imageNamesListView.SelectedIndexChanged += new System.EventHandler(this.OnSelectedIndexChanged);
			this._imageNamesListView.DoubleClick += new System.EventHandler(this.OnRowDoubleClicked);
			// 
			// imageName
			// 
			this.imageName.Text = "Billedoversigt";
			this.imageName.Width = 100;
			// 
			// category

			this.category.Text = "Kat.";
			this.category.Width = 45;

			// date
			this.date.Text = "Dato";
			// 
			// _createNewImageButton
			// 
			this._createNewImageButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._createNewImageButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this._createNewImageButton.Location = new System.Drawing.Point(39, 237);
			this._createNewImageButton.Name = "_createNewImageButton";
			this._createNewImageButton.Size = new System.Drawing.Size(118, 20);
			this._createNewImageButton.TabIndex = 1;
			this._createNewImageButton.Text = "Nyt billede";
			this._createNewImageButton.UseVisualStyleBackColor = false;
			this._createNewImageButton.Click += new EventHandler(OnNewImageClicked);
			// 
			// _removeImageButton
			// 
			this._removeImageButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._removeImageButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this._removeImageButton.Location = new System.Drawing.Point(39, 263);
			this._removeImageButton.Name = "_removeImageButton";
			this._removeImageButton.Size = new System.Drawing.Size(118, 20);
			this._removeImageButton.TabIndex = 2;
			this._removeImageButton.Text = "Fjern billede";
			this._removeImageButton.UseVisualStyleBackColor = false;
			this._removeImageButton.Click += new System.EventHandler(this.OnDeleteClicked);
			// 
			// panel1
			// 
			this.panel1.Controls.Add(this._imageNamesListView);
			this.panel1.Controls.Add(this._createNewImageButton);
			this.panel1.Controls.Add(this._removeImageButton);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Left;
			this.panel1.Location = new System.Drawing.Point(4, 19);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(196, 299);
			this.panel1.TabIndex = 3;
			// 
			// panel2
			// 
			panel2.BorderColor = System.Drawing.Color.MintCream;
			this.panel2.Controls.Add(this._textBoxRight);
			this.panel2.Controls.Add(this._textBoxLeft);
			this.panel2.Controls.Add(this._pictureBoxRight);
			this.panel2.Controls.Add(this._pictureBoxLeft);
			this.panel2.Controls.Add(this._dateTimePickerRight);
			this.panel2.Controls.Add(this._dateTimePickerLeft);
			this.panel2.Controls.Add(this._forwardButton);
			this.panel2.Controls.Add(this._backwardButton);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel2.Location = new System.Drawing.Point(200, 19);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(529, 299);
			this.panel2.TabIndex = 4;
			// 
			// _textBoxRight
			// 
			this._textBoxRight.Font = new System.Drawing.Font("Verdana", 8F);
			this._textBoxRight.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this._textBoxRight.Location = new System.Drawing.Point(329, 237);
			this._textBoxRight.MaxLength = 20;
			this._textBoxRight.Multiline = true;
			this._textBoxRight.Name = "_textBoxRight";
			this._textBoxRight.Size = new System.Drawing.Size(130, 32);
			this._textBoxRight.TabIndex = 10;
			this._textBoxRight.TextChanged += new System.EventHandler(this.OnRightTextBoxChanged);
			// 
			// _textBoxLeft
			// 
			this._textBoxLeft.Font = new System.Drawing.Font("Verdana", 8F);
			this._textBoxLeft.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this._textBoxLeft.Location = new System.Drawing.Point(72, 237);
			this._textBoxLeft.MaxLength = 20;
			this._textBoxLeft.Multiline = true;
			this._textBoxLeft.Name = "_textBoxLeft";
			this._textBoxLeft.Size = new System.Drawing.Size(130, 32);
			this._textBoxLeft.TabIndex = 8;
			this._textBoxLeft.TextChanged += new System.EventHandler(this.OnLeftTextBoxChanged);
			// 
			// _pictureBoxRight
			// 
			this._pictureBoxRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this._pictureBoxRight.ContextMenu = this._rightExportContextMenu;
			this._pictureBoxRight.Location = new System.Drawing.Point(268, 34);
			this._pictureBoxRight.Name = "_pictureBoxRight";
			this._pictureBoxRight.Size = new System.Drawing.Size(256, 196);
			this._pictureBoxRight.TabIndex = 7;
			this._pictureBoxRight.TabStop = false;
			this._pictureBoxRight.DoubleClick += new System.EventHandler(this.OnRightDoubleClick);

			this._rightExportContextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { _rightExport });

			// 
			// _rightExport
			// 
			this._rightExport.Index = 0;
			this._rightExport.Text = "Export";
			this._rightExport.Click += new System.EventHandler(this.OnRightPictureExport);

			// 
			// _pictureBoxLeft
			// 
			this._pictureBoxLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this._pictureBoxLeft.ContextMenu = this._leftExportContextMenu;
			this._pictureBoxLeft.Location = new System.Drawing.Point(6, 34);
			this._pictureBoxLeft.Name = "_pictureBoxLeft";
			this._pictureBoxLeft.Size = new System.Drawing.Size(256, 196);
			this._pictureBoxLeft.TabIndex = 5;
			this._pictureBoxLeft.TabStop = false;
			this._pictureBoxLeft.DoubleClick += new System.EventHandler(this.OnLeftDoubleClick);
			// 

			this._leftExportContextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { _exportMenu });

			// 
			// _exportMenu
			// 
			this._exportMenu.Index = 0;
			this._exportMenu.Text = "Export";
			this._exportMenu.Click += new System.EventHandler(this.OnLeftPictureExport);

			// 
			// _dateTimePickerRight
			// 
			this._dateTimePickerRight.CalendarForeColor = System.Drawing.Color.Black;
			this._dateTimePickerRight.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._dateTimePickerRight.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this._dateTimePickerRight.CalendarTitleForeColor = System.Drawing.Color.Black;
			this._dateTimePickerRight.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this._dateTimePickerRight.Location = new System.Drawing.Point(357, 8);
			this._dateTimePickerRight.Name = "_dateTimePickerRight";
			this._dateTimePickerRight.Size = new System.Drawing.Size(86, 20);
			this._dateTimePickerRight.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this._dateTimePickerRight.TabIndex = 4;
			this._dateTimePickerRight.ValueChanged += new System.EventHandler(this.OnRightDateChanged);
			// 
			// _dateTimePickerLeft
			// 
			this._dateTimePickerLeft.CalendarForeColor = System.Drawing.Color.Black;
			this._dateTimePickerLeft.CalendarMonthBackground = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._dateTimePickerLeft.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this._dateTimePickerLeft.CalendarTitleForeColor = System.Drawing.Color.Black;
			this._dateTimePickerLeft.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this._dateTimePickerLeft.Location = new System.Drawing.Point(93, 8);
			this._dateTimePickerLeft.Name = "_dateTimePickerLeft";
			this._dateTimePickerLeft.Size = new System.Drawing.Size(86, 20);
			this._dateTimePickerLeft.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this._dateTimePickerLeft.TabIndex = 2;
			this._dateTimePickerLeft.ValueChanged += new System.EventHandler(this.OnLeftDateChanged);
			// 
			// _forwardButton
			// 
			this._forwardButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._forwardButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this._forwardButton.Location = new System.Drawing.Point(268, 275);
			this._forwardButton.Name = "_forwardButton";
			this._forwardButton.Size = new System.Drawing.Size(64, 20);
			this._forwardButton.TabIndex = 1;
			this._forwardButton.Text = "-->";
			this._forwardButton.UseVisualStyleBackColor = false;
			this._forwardButton.Click += new System.EventHandler(this.GoForward);
			// 
			// _backwardButton
			// 
			this._backwardButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this._backwardButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this._backwardButton.Location = new System.Drawing.Point(198, 275);
			this._backwardButton.Name = "_backwardButton";
			this._backwardButton.Size = new System.Drawing.Size(64, 20);
			this._backwardButton.TabIndex = 0;
			this._backwardButton.Text = "<---";
			this._backwardButton.UseVisualStyleBackColor = false;
			this._backwardButton.Click += new System.EventHandler(this.GoBackwards);
			// 
			// _imagesBox
			// 
			this._imagesBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this._imagesBox.Controls.Add(this.panel2);
			this._imagesBox.Controls.Add(this.panel1);
			this._imagesBox.Location = new System.Drawing.Point(3, 3);
			this._imagesBox.Name = "_imagesBox";
			this._imagesBox.Size = new System.Drawing.Size(733, 324);
			this._imagesBox.TabIndex = 9;
			this._imagesBox.TabStop = false;
			this._imagesBox.Text = "Billeder";
			// 
			// ctrlTAKXRay
			// 
			this.Controls.Add(this._imagesBox);
			this.Name = "ctrlTAKXRay";
			this.Padding = new System.Windows.Forms.Padding(3, 0, 0, 0);
			this.Size = new System.Drawing.Size(739, 331);
			this.panel1.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panel2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this._pictureBoxRight)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this._pictureBoxLeft)).EndInit();
			_imagesBox.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion

		// Event handling

		/// <summary>
		/// Prevents repeated clicks by disabling the button
		/// while a new image is being added
		/// </summary>
		private void OnNewImageClicked(object sender, System.EventArgs e)
		{
			if (_addNewImage == null)
				return;
			// Disabled before the event is raised so repeated clicks cannot start several adds.
			// With no subscriber the button stays enabled.
			_createNewImageButton.Enabled = false;
			_addNewImage(sender, e);
		}

		/// <summary>
		/// Launch M41, used to get coverage info
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnLaunchM41Clicked(object sender, System.EventArgs e)
		{
			if (_M41clicked == null)
				return;
			_M41clicked(sender, e);
		}

		/// <summary>
		/// Used to read an image from disk: 
		/// First the path of the image is build.
		/// Then the filestream containing the image is created
		/// Finally the image is retrieved
		/// </summary>
		/// <param name="infoPack">Info about the image</param>
		internal void AddImage(string arionPath, ImageInfo infoPack)
		{
			try
			{
				// When called from a worker thread, the work is marshalled to the UI thread
				// through Invoke, which blocks until AddImageFromThread has finished. The controls
				// and _imageList are therefore only touched on the UI thread.
				if (this.InvokeRequired)
				{
					object[] invokeArgs = new object[] { arionPath, infoPack };
					this.Invoke(new AddImageDelegate(this.AddImageFromThread), invokeArgs);
					return;
				}

				// Reading the whole file into a MemoryStream lets the file be closed right away.
				// Image.FromStream needs its stream to stay usable for the image's lifetime, and
				// the MemoryStream can stay open without holding the file.
				FileStream fileStream = File.Open(FileHelper.FindFileInSubDirs(arionPath, infoPack._imageFileName), FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
				BinaryReader br = new BinaryReader(fileStream);
				byte[] content = br.ReadBytes((int)br.BaseStream.Length);
				br.Close();
				System.IO.MemoryStream stream = new System.IO.MemoryStream(content);
				Image image = Image.FromStream(stream);

				// The thumbnail matches the 256 x 196 picture boxes. Its slot in _imageList is
				// stored in the ImageInfo, which links the list view row (via Tag) to the image.
				infoPack._index = _imageList.Add(image.GetThumbnailImage(256, 196, null, System.IntPtr.Zero));

				string names = string.Empty;
				// Each name is prepended, so ["A", "B", "C"] gives "C,B,A".
				foreach (string var in (infoPack._categoryNames))
				{
					if (names != string.Empty)
						names = var + "," + names;
					else
						names = var;

				}
				ListViewItem item = new ListViewItem(new string[] { infoPack._imageFileName, names, infoPack._imageDateTime.ToShortDateString() });
				item.Tag = infoPack;
				_imageNamesListView.Items.Add(item);

				// A second thumbnail is made for display; it is a separate object from the one
				// stored in _imageList.
				AddToPictureBoxes(image.GetThumbnailImage(256, 196, null, System.IntPtr.Zero), infoPack);
			}
			catch (Exception e)
			{
				// Failures such as a missing file or an unreadable image are written to the
				// console and not rethrown to the caller.
				System.Console.WriteLine(e);
			}
		}

		/// <summary>
		/// Used to marshal the adding of an image onto the UI thread
		/// </summary>
		delegate void AddImageDelegate(string arionPath, ImageInfo infoPack);


		/// <summary>
		/// Used to read an image from disk: 
		/// First the path of the image is build.
		/// Then the filestream containing the image is created
		/// Finally the image is retrieved
		/// </summary>
		/// <param name="infoPack">Info about the image</param>
		private void AddImageFromThread(string arionPath, ImageInfo infoPack)
		{
			try
			{
				FileStream fileStream = File.Open(FileHelper.FindFileInSubDirs(arionPath, infoPack._imageFileName), FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
				BinaryReader br = new BinaryReader(fileStream);
				byte[] content = br.ReadBytes((int)br.BaseStream.Length);
				br.Close();
				System.IO.MemoryStream stream = new System.IO.MemoryStream(content);
				Image image = Image.FromStream(stream);

				infoPack._index = _imageList.Add(image.GetThumbnailImage(256, 196, null, System.IntPtr.Zero));

				string names = "";

				// Each name is prepended together with a separator, so ["A", "B"] gives "B,A,"
				// here.
				foreach (object var in (infoPack._categoryNames))
				{
					names = (string)var + "," + names;
				}

				ListViewItem item = new ListViewItem(new string[] { infoPack._imageFileName, names, infoPack._imageDateTime.ToShortDateString() });
				item.Tag = infoPack;
				_imageNamesListView.Items.Add(item);

				AddToPictureBoxes(image.GetThumbnailImage(256, 196, null, System.IntPtr.Zero), infoPack);
			}
			catch (Exception e)
			{
				System.Console.WriteLine(e);
			}
		}


		/// <summary>
		/// Given an Image object, this method determines which picturebox ought to contain it.
		/// </summary>
		/// <param name="img">Image that will be inserted into _pictureBoxLeft or _pictureBoxRight</param>
		private void AddToPictureBoxes(Image img, ImageInfo infoPack)
		{
			if (_leftOccupied == null)
			{
				// _leftOccupied is set before the picker and text box, so while _reallyDirty is
				// true their change handlers can raise _formDirty for these assignments.
				_leftOccupied = infoPack;
				_dateTimePickerLeft.Value = infoPack._imageDateTime;
				_textBoxLeft.Text = infoPack._note;
				_pictureBoxLeft.Image = img;
				_pictureBoxLeft.Invalidate();
				_left += 1;
			}
			else
			{
				if (_rightOccupied == null)
				{
					_rightOccupied = infoPack;
					_dateTimePickerRight.Value = infoPack._imageDateTime;
					_textBoxRight.Text = infoPack._note;
					_pictureBoxRight.Image = img;
					_pictureBoxRight.Invalidate();
					_right = _left + 1;
				}
				else
				{
					// Save information in left and right box
					SaveImageInfo();

					// Find the last image and insert it in right picturebox
					int lastIndex = _imageList.Count;
					// With both boxes already full, a new image shows the last two rows. With 5
					// rows that is left 3, right 4; forward is then disabled and backward enabled.
					lastIndex -= 1;
					// The image is looked up through the row's ImageInfo._index rather than by row
					// position.
					ImageInfo lastImageInfo = _imageNamesListView.Items[lastIndex].Tag as ImageInfo;
					Image lastImage = (Image)_imageList[lastImageInfo._index];

					_rightOccupied = lastImageInfo;
					_dateTimePickerRight.Value = lastImageInfo._imageDateTime;
					_textBoxRight.Text = lastImageInfo._note;
					_pictureBoxRight.Image = lastImage;
					_pictureBoxRight.Invalidate();
					_right = lastIndex;

					// Find the image that was inserted second to last, and put into left picturebox
					lastIndex -= 1;
					lastImageInfo = _imageNamesListView.Items[lastIndex].Tag as ImageInfo;
					lastImage = (Image)_imageList[lastImageInfo._index];

					_leftOccupied = lastImageInfo;
					_dateTimePickerLeft.Value = lastImageInfo._imageDateTime;
					_textBoxLeft.Text = lastImageInfo._note;
					_pictureBoxLeft.Image = lastImage;
					_pictureBoxLeft.Invalidate();
					_left = lastIndex;

					_forwardButton.Enabled = false;
					_backwardButton.Enabled = true;
				}
			}
		}

		/// <summary>
		/// Stores info about the images currently open (for attribute changes).
		/// </summary>
		internal void SaveImageInfo()
		{
			// Writes the box contents back into the shown ImageInfo objects. This must run before
			// _leftOccupied or _rightOccupied is reassigned, or the edits to the outgoing image
			// are lost.
			if (_leftOccupied != null)
			{
				_leftOccupied._note = _textBoxLeft.Text;
				_leftOccupied._imageDateTime = _dateTimePickerLeft.Value;
			}

			if (_rightOccupied != null)
			{
				_rightOccupied._note = _textBoxRight.Text;
				_rightOccupied._imageDateTime = _dateTimePickerRight.Value;
			}
		}

		/// <summary>
		/// Used to allow the user to select previous images in a "carrousel"
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void GoBackwards(object sender, System.EventArgs e)
		{
			// Cleared while the control itself fills the boxes, so the text and date change
			// handlers do not report the swap as a user edit. It is set back to true at the end.
			_reallyDirty = false;

			// Save information in left and right box
			SaveImageInfo();

			// Sets right picturebox data
			int index = _right;
			// Shifts the pair one row back, e.g. left 3 / right 4 becomes left 2 / right 3. The
			// index must not go below zero, which the backward button guards by being disabled
			// once _left reaches 0.
			index -= 1;
			ImageInfo imageInfo = _imageNamesListView.Items[index].Tag as ImageInfo;
			Image image = (Image)_imageList[imageInfo._index];

			_rightOccupied = imageInfo;
			_dateTimePickerRight.Value = imageInfo._imageDateTime;
			_textBoxRight.Text = imageInfo._note;

			_pictureBoxRight.Image = image;
			_pictureBoxRight.Invalidate();
			_right = index;

			// Sets left picturebox data
			index -= 1;
			imageInfo = _imageNamesListView.Items[index].Tag as ImageInfo;
			image = (Image)_imageList[imageInfo._index];

			_leftOccupied = imageInfo;
			_dateTimePickerLeft.Value = imageInfo._imageDateTime;
			_textBoxLeft.Text = imageInfo._note;

			_pictureBoxLeft.Image = image;
			_pictureBoxLeft.Invalidate();
			_left = index;

			if (_left == 0)
				_backwardButton.Enabled = false;

			_forwardButton.Enabled = true;

			_reallyDirty = true;
		}

		/// <summary>
		/// Lets the user see the next set of images (if any)
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void GoForward(object sender, System.EventArgs e)
		{
			_reallyDirty = false;

			// Save information in left and right box
			SaveImageInfo();

			// Sets right picturebox data
			int index = _right + 1;
			// Moves the pair one row forward, e.g. left 2 / right 3 becomes left 3 / right 4.
			// _right + 1 must be a valid row, which the forward button's enabled state guards.
			ImageInfo imageInfo = _imageNamesListView.Items[index].Tag as ImageInfo;
			Image image = (Image)_imageList[imageInfo._index];

			_rightOccupied = imageInfo;
			_dateTimePickerRight.Value = imageInfo._imageDateTime;
			_textBoxRight.Text = imageInfo._note;

			_pictureBoxRight.Image = image;
			_pictureBoxRight.Invalidate();
			_right = index;

			// Sets left picturebox data
			index -= 1;
			imageInfo = _imageNamesListView.Items[index].Tag as ImageInfo;
			image = (Image)_imageList[imageInfo._index];

			_leftOccupied = imageInfo;
			_dateTimePickerLeft.Value = imageInfo._imageDateTime;
			_textBoxLeft.Text = imageInfo._note;

			_pictureBoxLeft.Image = image;
			_pictureBoxLeft.Invalidate();
			_left = index;

			// Forward is disabled once the right box shows the last image; with 5 images that is
			// _right == 4.
			if ((_right + 1) == _imageList.Count)
				_forwardButton.Enabled = false;

			_backwardButton.Enabled = true;

			_reallyDirty = true;
		}

		/// <summary>
		/// Lets the user open the image present in the right picturebox
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnRightDoubleClick(object sender, System.EventArgs e)
		{
			// -1 means the box is empty, so there is nothing to open.
			if (_right == -1)
				return;

			ImageInfo imageInfo = _imageNamesListView.Items[_right].Tag as ImageInfo;

			if (_openImage != null)
				_openImage(this, new UicEventArgs(imageInfo));
		}

		/// <summary>
		/// Lets the user open the image present in the left picturebox
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnLeftDoubleClick(object sender, System.EventArgs e)
		{
			if (_left == -1)
				return;

			ImageInfo imageInfo = _imageNamesListView.Items[_left].Tag as ImageInfo;

			if (_openImage != null)
				_openImage(this, new UicEventArgs(imageInfo));
		}

		/// <summary>
		/// When an item is clicked in this list, the pictureboxes are refilled
		/// (only when the list holds at least three images):
		/// the first row fills the left picturebox, the last row fills the right picturebox,
		/// any other row fills the left picturebox next to the following image
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnRowClicked(object sender, System.EventArgs e)
		{
			_reallyDirty = false;

			// Save information in left and right box
			SaveImageInfo();

			if (_imageNamesListView.SelectedItems.Count == 1)
			{
				_removeImageButton.Enabled = true;
			}
			else
			{
				_removeImageButton.Enabled = false;
			}

			// The pictureboxes are only refilled when there are at least three rows.
			if (_imageNamesListView.Items.Count < 3)
				return;

			int rowIndex = _imageNamesListView.SelectedIndices[0];

			int imageIndex;

			// If the row is the first in list -> right pic. box, else index -= 1
			if (rowIndex == 0)
			{
				// Row 0 shows rows 0 and 1, and the last row shows itself on the right. Any other
				// row r shows r on the left and r + 1 on the right. With 5 rows, clicking row 2
				// gives left 2, right 3; clicking row 4 gives left 3, right 4.
				imageIndex = 1;

			}
			else //If the selected box is the last in list -> right pic. box, else index += 1
				if (rowIndex == _imageNamesListView.Items.Count - 1)
			{
				imageIndex = rowIndex;
			}
			else
			{
				imageIndex = rowIndex + 1;
			}

			ImageInfo imageInfo = _imageNamesListView.Items[imageIndex].Tag as ImageInfo;
			Image image = (Image)_imageList[imageInfo._index];

			// Sets right picturebox data
			_rightOccupied = imageInfo;
			_dateTimePickerRight.Value = imageInfo._imageDateTime;
			_textBoxRight.Text = imageInfo._note;

			// Sets right picturebox data
			_pictureBoxRight.Image = image;
			_pictureBoxRight.Invalidate();
			_right = imageIndex;

			imageIndex -= 1;
			imageInfo = _imageNamesListView.Items[imageIndex].Tag as ImageInfo;
			image = (Image)_imageList[imageInfo._index];

			// Sets left picturebox data
			_leftOccupied = imageInfo;
			_dateTimePickerLeft.Value = imageInfo._imageDateTime;
			_textBoxLeft.Text = imageInfo._note;

			// Sets left picturebox data	
			_pictureBoxLeft.Image = image;
			_pictureBoxLeft.Invalidate();
			_left = imageIndex;

			if ((_right + 1) == _imageList.Count)
				_forwardButton.Enabled = false;
			else
				_forwardButton.Enabled = true;

			// _right == 1 means the left box holds row 0, so there is nothing further back.
			if (_right == 1)
				_backwardButton.Enabled = false;
			else
				_backwardButton.Enabled = true;

			_reallyDirty = true;
		}

		/// <summary>
		/// Opens the selected row's image through _openImage.
		/// </summary>
		private void OnRowDoubleClicked(object sender, EventArgs e)
		{
			if (_imageNamesListView.SelectedItems.Count > 0)
			{
				int rowIndex = _imageNamesListView.SelectedIndices[0];
				ImageInfo imageInfo = _imageNamesListView.Items[rowIndex].Tag as ImageInfo;

				if (_openImage != null)
					_openImage(this, new UicEventArgs(imageInfo));
			}
		}


		private void OnDeleteClicked(object sender, EventArgs e)
		{
			if (_imageNamesListView.SelectedItems.Count > 0)
			{
				// Edits in the boxes are written back before ClearContent wipes them; otherwise
				// unsaved note and date changes of the shown images would be lost.
				SaveImageInfo();

				int rowIndex = _imageNamesListView.SelectedIndices[0];
				ImageInfo imageInfo = _imageNamesListView.Items[rowIndex].Tag as ImageInfo;
				// First delete image
				_imageList.RemoveAt(imageInfo._index);

				// Update indexes to match shift
				foreach (ListViewItem item in _imageNamesListView.Items)
				{
					ImageInfo info = item.Tag as ImageInfo;
					// RemoveAt shifts every later slot of _imageList down by one, so each
					// ImageInfo whose _index pointed past the removed slot is decremented to keep
					// pointing at its own image. For example, removing slot 2 of five moves _index
					// 3 and 4 to 2 and 3.
					if (info._index > imageInfo._index)
						info._index -= 1;
				}

				// Remove row from imageNames list
				_imageNamesListView.Items.RemoveAt(rowIndex);

				// Clear display content
				ClearContent();

				// When the last image was deleted the boxes stay empty, but _deleteImage is still
				// raised with the removed ImageInfo.
				if (_imageList.Count == 0)
				{
					// raise event
					if (_deleteImage != null)
						_deleteImage(this, new UicEventArgs(imageInfo));
					return;
				}

				// set new left content
				ImageInfo item1ImageInfo = _imageNamesListView.Items[0].Tag as ImageInfo;
				// After a delete the view restarts at rows 0 and 1. Backward stays disabled from
				// ClearContent, and forward is enabled only when more than two images remain.
				_leftOccupied = item1ImageInfo;
				_dateTimePickerLeft.Value = item1ImageInfo._imageDateTime;
				_textBoxLeft.Text = item1ImageInfo._note;
				_pictureBoxLeft.Image = (Image)_imageList[item1ImageInfo._index];
				_pictureBoxLeft.Invalidate();
				_left = 0;

				if (_imageList.Count > 1)
				{
					ImageInfo item2ImageInfo = _imageNamesListView.Items[1].Tag as ImageInfo;
					_rightOccupied = item2ImageInfo;
					_dateTimePickerRight.Value = item2ImageInfo._imageDateTime;
					_textBoxRight.Text = item2ImageInfo._note;
					_pictureBoxRight.Image = (Image)_imageList[item2ImageInfo._index];
					_pictureBoxRight.Invalidate();
					_right = 1;
				}

				if (_imageList.Count > 2)
				{
					_forwardButton.Enabled = true;
				}
				// raise event
				if (_deleteImage != null)
					_deleteImage(this, new UicEventArgs(imageInfo));
			}
		}

		/// <summary>
		/// Clears down graphics
		/// </summary>
		private void ClearContent()
		{
			_backwardButton.Enabled = false;
			_forwardButton.Enabled = false;

			// _rightOccupied is nulled before the picker and text box are reset, so their change
			// handlers return early and the reset does not raise _formDirty. The left box and
			// Reset follow the same order.
			_rightOccupied = null;
			_dateTimePickerRight.Value = DateTime.Today;
			_textBoxRight.Text = string.Empty;
			_pictureBoxRight.Image = null;
			_pictureBoxRight.Invalidate();
			_right = -1;

			_leftOccupied = null;
			_dateTimePickerLeft.Value = DateTime.Today;
			_textBoxLeft.Text = string.Empty;
			_pictureBoxLeft.Image = null;
			_pictureBoxLeft.Invalidate();
			_left = -1;
		}

		/// <summary>
		/// Depeding on the current image set, these should be consequently sent
		/// up externally to mark the parent form as dirty.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnLeftTextBoxChanged(object sender, System.EventArgs e)
		{
			if (_leftOccupied == null)
				return;
			// Reports only when the box holds an image and the change does not come from the
			// control itself.
			if (_formDirty != null && _reallyDirty)
				_formDirty(sender, e);
		}

		private void OnRightTextBoxChanged(object sender, System.EventArgs e)
		{
			if (_rightOccupied == null)
				return;
			if (_formDirty != null && _reallyDirty)
				_formDirty(sender, e);
		}

		private void OnLeftDateChanged(object sender, System.EventArgs e)
		{
			if (_leftOccupied == null)
				return;
			if (_formDirty != null && _reallyDirty)
				_formDirty(sender, e);
		}

		private void OnRightDateChanged(object sender, System.EventArgs e)
		{
			if (_rightOccupied == null)
				return;
			if (_formDirty != null && _reallyDirty)
				_formDirty(sender, e);
		}

		/// <summary>
		/// Triggers a signal out of the control that the left image should be
		/// exported to a jpeg
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnLeftPictureExport(object sender, System.EventArgs e)
		{
			// The menu item does nothing while the box is empty or nobody listens.
			if (_leftOccupied != null && _exportImage != null)
				_exportImage(this, new UicEventArgs(_leftOccupied));
		}

		/// <summary>
		/// Triggers a signal out for the right image should be
		/// exported to a jpeg
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnRightPictureExport(object sender, System.EventArgs e)
		{
			if (_rightOccupied != null && _exportImage != null)
				_exportImage(this, new UicEventArgs(_rightOccupied));
		}

		/// <summary>
		/// Empties both boxes like ClearContent, and also drops every row and stored image, so the
		/// list view and _imageList stay the same length.
		/// </summary>
		internal void Reset()
		{
			_backwardButton.Enabled = false;
			_forwardButton.Enabled = false;

			_rightOccupied = null;
			_dateTimePickerRight.Value = DateTime.Today;
			_textBoxRight.Text = string.Empty;
			_pictureBoxRight.Image = null;
			_pictureBoxRight.Invalidate();
			_right = -1;

			_leftOccupied = null;
			_dateTimePickerLeft.Value = DateTime.Today;
			_textBoxLeft.Text = string.Empty;
			_pictureBoxLeft.Image = null;
			_pictureBoxLeft.Invalidate();
			_left = -1;

			_imageNamesListView.Items.Clear();
			_imageList.Clear();
		}

		private void OnSelectedIndexChanged(object sender, EventArgs e)
		{
			// Removal needs exactly one selected row.
			if (this._imageNamesListView.SelectedItems.Count == 1)
			{
				_removeImageButton.Enabled = true;
			}
			else
			{
				_removeImageButton.Enabled = false;
			}
		}

		private void OnKeyUp(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && this._imageNamesListView.FocusedItem != null)
			{
				// Arrow keys move the focus; the focused row is selected and OnRowClicked is rerun
				// so keyboard navigation refills the boxes like a click.
				this._imageNamesListView.FocusedItem.Selected = true;
				this.OnRowClicked(null, null);
			}
		}
	}
}
