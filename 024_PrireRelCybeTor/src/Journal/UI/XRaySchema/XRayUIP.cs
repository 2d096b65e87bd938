/*
 * Runs the image-description module for one intervention. startFunction reads the Arion settings
 * from keywords, falling back to app settings, checks the patient and intervention arguments, then
 * builds an XRayControl and wires its events and the menu items. ReadPictureData fills _imageHash,
 * keyed by the number in each file name, and the control from the stored result item; Arion save
 * events and control deletions change that hash and enable Save. SaveXRaySchema turns the hash
 * into a new committed result item, and MenuItemSave.Enabled serves as the unsaved-changes flag
 * that Close and DynamicDataSave read.
 */
using System;
using System.Configuration;
using System.Text;
using System.Windows.Forms;
using BelbeNia;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal;
using System.Drawing;
using System.Collections;
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.XRaySchema
{
	public partial class XRayUIP : PatientJournalContextUIPBase, IDynamicSchemaUIP
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		#region UIPMethods

		private XRayControl _ctrl;
		private IPatient _patient;
		private InterventionItem _intervention;
		private ResultItem _rItem;
		private BelbeNiaObj _arion;
		private ContinuationBusinessManager _CBM;
		/// <summary>
		/// The result item most recently loaded or saved here; NotifyEnvironmentChange enables
		/// Approve only when the shown item is this same object.
		/// </summary>
		private ResultItem _rItemLatest;

		// Picture info for intervention hash
		private Hashtable _imageHash;
		private string _arionCatalogName;
		private string _arionCatalogPath;
		private string _arionPath;
		private string _username;
		private string _password;
		private string _defaultLogin;
		private string _sksCode;

		/// <summary>
		/// Result item code used when no SKSCode argument is given.
		/// </summary>
		internal const string SKS_XRAY_RESULT = "TMZAD001D";
		/// <summary>
		/// Keys, inside a result item, of the serialised image list and of the save date that picks
		/// the latest item.
		/// </summary>
		internal const string SKS_XRAY_IMAGE_DATA = "TMZAD001A";
		internal const string SKS_XRAY_IMAGE_DATE = "TMZAD001B";

		public XRayUIP()
		{
			// init
			FunctionID = "M5016";
			FunctionName = "Billedbeskrivelse";

			setWrappingContext(enumUIPContext.PatientJournal);

			this._ctrl = null;
			this._intervention = null;
			this._rItem = null;
			this._imageHash = new Hashtable();
			this._arion = null;
			this._arionCatalogName = string.Empty;
			this._arionCatalogPath = string.Empty;
			this._arionPath = string.Empty;
			this._username = string.Empty;
			this._password = string.Empty;
			this._defaultLogin = string.Empty;
		}

		public override void OnUIPActivated()
		{
		}

		public override void startFunction()
		{
			throw new NotSupportedException("M5016 cannot be invoked without initial arguments.");
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);

			// init

			AppSettingsReader reader = new AppSettingsReader();

			// arion catalog name
			KeywordItem ki = null;
			// Each keyword item overwrites the value, so the last one wins, unlike
			// ObtainOtherArionInfo, which keeps the first. An empty value falls back to the app
			// setting of the same name, and AppSettingsReader.GetValue throws if that key is
			// missing too.
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionCatalogName").Items)
			{
				ki = it;
				this._arionCatalogName = ki.Value;
			}
			if (this._arionCatalogName == string.Empty)
			{
				this._arionCatalogName = (string)reader.GetValue("ArionCatalogName", typeof(string));
			}

			// arion catalog path
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionCatalogPath").Items)
			{
				ki = it;
				this._arionCatalogPath = ki.Value;
			}
			if (this._arionCatalogPath == string.Empty)
			{
				this._arionCatalogPath = (string)reader.GetValue("ArionCatalogPath", typeof(string));
			}

			// Must run before OnAddNewImage, which uses the path and credentials read here.
			ObtainOtherArionInfo();

			// mandatory arguments

			_patient = args["patientObject"] as IPatient;
			if (_patient == null)
				throw new NotSupportedException("XRay module cannot be invoked without a PatientObject");

			_intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
			if (_intervention == null)
				throw new NotSupportedException("XRay module cannot be invoked without an Intervention");

			// May be null; ReadPictureData then picks the latest matching result itself.
			_rItem = args[CONST_RESULT_ITEM_KEY] as ResultItem;
			this.CurrentResultItem = _rItem;

			// If the argument is present but not a string, the as-cast leaves _sksCode null.
			if (args.Contains("SKSCode"))
			{
				this._sksCode = args["SKSCode"] as string;
			}
			else
			{
				this._sksCode = XRayUIP.SKS_XRAY_RESULT;
			}

			_CBM = BusinessManagers.continuationBusinessManager(_patient);
			_rItemLatest = _rItem;

			// init

			_ctrl = new XRayControl();

			MainControl = _ctrl;
			this.MenuItemSave.Click += new System.EventHandler(this.SaveXRaySchema);
			this._ctrl._addNewImage += new EventHandler(this.OnAddNewImage);
			this._ctrl._openImage += new XRayControl.ImageEvent(this.OpenImage);
			this._ctrl._deleteImage += new XRayControl.ImageEvent(this.DeleteImage);
			this._ctrl._exportImage += new XRayControl.ImageEvent(this.ExportImage);
			// ReadPictureData may replace a null _rItem with the latest stored result, so
			// _rItemLatest is set again afterwards.
			ReadPictureData();
			_rItemLatest = _rItem;

			this.MenuItemSave.Enabled = false;

			// Approve is enabled only for dentists and only for an unapproved item.
			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
			{
				if (_rItem != null)
				{
					MenuItemApprove.Enabled = !_rItem.Status.isApproved;
					// Removing before adding keeps the handler from being attached twice to the
					// same item.
					_rItem.Status.StatusApproved -= new EventHandler(OnStatusApproved);
					_rItem.Status.StatusApproved += new EventHandler(OnStatusApproved);
				}
				else
				{
					MenuItemApprove.Enabled = false;
				}
			}
			else
			{
				MenuItemApprove.Enabled = false;
			}

			MenuItemApprove.Click += new EventHandler(OnMenuItemApproveClick);

			MenuItemClose.Click += new System.EventHandler(this.CloseUIP);
			this._ctrl._formDirty += new EventHandler(this.FormDirty);

		}

		/// <summary>
		/// Loads the image list of _rItem into _imageHash and the control. Entries are
		/// ';'-separated; each has the fields file name, categories joined by '|', date and note,
		/// split on ','; the note is the rest of the entry, its ';' and '%' written as %3B and %25.
		/// Empty entries, such as the one after a trailing ';', are skipped.
		/// </summary>
		internal void ReadPictureData()
		{
			ImageInfo buffer;
			string[] fields;
			int i, j;
			string imageNumber;

			// We don't have access to _rItem
			if (_rItem == null)
			{
				// Picks the result with this module's code and the latest image date. A null date
				// compares false and is skipped, and on equal dates the later entry in the list
				// wins because of >=.
				DateTime maxPriDT = new DateTime(1900, 1, 1);

				foreach (ResultItem ri in _intervention.Results)
				{
					if (ri.SKSCode != _sksCode)
						continue;

					DateTime? saveDate = ri.getDateValue(XRayUIP.SKS_XRAY_IMAGE_DATE);
					if (saveDate >= maxPriDT)
					{
						_rItem = ri;
						saveDate = ri.getDateValue(XRayUIP.SKS_XRAY_IMAGE_DATE);
						maxPriDT = (DateTime)saveDate;
					}
				}
			}

			// No matching result: the control stays empty.
			if (_rItem == null)
				return;

			// Load pictorial info from ResultItem

			string imageList = _rItem.getStringValue(XRayUIP.SKS_XRAY_IMAGE_DATA);
			string[] imageData = imageList.Split(';');

			// For each picture
			foreach (string imgInfo in imageData)
			{
				if (imgInfo == string.Empty)
					continue;

				// filename, "catagory names", datestamp, note
				fields = imgInfo.Split(new char[] { ',' }, 4);

				buffer = new ImageInfo();
				buffer._imageFileName = fields[0];

				foreach (string line in fields[1].Split('|'))
					buffer._categoryNames.Add(line);

				// Parsed with the current culture, the same culture ToShortDateString writes with
				// at save, so only the date part survives.
				buffer._imageDateTime = DateTime.Parse(fields[2]);

				buffer._note = fields[3].Replace("%3B", ";").Replace("%25", "%");

				i = buffer._imageFileName.IndexOf("_");
				j = buffer._imageFileName.IndexOf(".");
				// For "img_12.bmp", i is 3 and j is 6, so Substring(4, 2) gives "12", which
				// becomes the key 12.
				imageNumber = buffer._imageFileName.Substring(i + 1, j - i - 1);
				// A second entry with the same number replaces the first in the hash, but both are
				// still added to the control.
				this._imageHash[int.Parse(imageNumber)] = buffer;

				_ctrl.AddImage(this._arionCatalogPath, buffer);
			}
		}

		private bool FindPicture(string name)
		{
			return false;
		}

		/// <summary>
		/// Unlike startFunction, each loop keeps only the first keyword item, with the same
		/// app-settings fallback when it is empty.
		/// </summary>
		private void ObtainOtherArionInfo()
		{
			AppSettingsReader reader = new AppSettingsReader();
			KeywordItem ki = null;

			// arion path
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionPath").Items)
			{
				ki = it;
				this._arionPath = ki.Value;
				break;
			}
			if (this._arionPath == string.Empty)
			{
				this._arionPath = (string)reader.GetValue("ArionPath", typeof(string));
			}

			// username
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionUser").Items)
			{
				ki = it;
				this._username = ki.Value;
				break;
			}
			if (this._username == string.Empty)
			{
				this._username = (string)reader.GetValue("ArionUser", typeof(string));
			}

			// password
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionPassword").Items)
			{
				ki = it;
				this._password = ki.Value;
				break;
			}
			if (this._password == string.Empty)
			{
				this._password = (string)reader.GetValue("ArionPassword", typeof(string));
			}

			// login
			foreach (KeywordItem it in
				DataManagerFactory.KeywordDataManager.GetKeyword("ArionDefaultLogin").Items)
			{
				ki = it;
				this._defaultLogin = ki.Value;
				break;
			}
			if (this._defaultLogin == string.Empty)
			{
				this._defaultLogin = (string)reader.GetValue("ArionDefaultLogin", typeof(string));
			}
		}

		/// <summary>
		/// Opens Arion on the patient so that a new picture can be taken; Arion reports the saved
		/// picture through OnArionSavePicture.
		/// </summary>
		private void OnAddNewImage(object sender, EventArgs e)
		{
			// The COM object is created by ProgID only once, with its event handlers, and reused
			// on later clicks.
			if (this._arion == null)
			{
				this._arion = (BelbeNiaObj)Microsoft.VisualBasic.Interaction.CreateObject("BelbeNia.BelbeNiaObj", "");
				this._arion.BeforeSavePicture += new IBelbeNiaObjEvents_BeforeSavePictureEventHandler(this.OnArionBeforeSavePicture);
				this._arion.OnSavePicture += new IBelbeNiaObjEvents_OnSavePictureEventHandler(this.OnArionSavePicture);
				this._arion.BeforeDeletePicture += new IBelbeNiaObjEvents_BeforeDeletePictureEventHandler(this.OnArionBeforeDeletePicture);
				this._arion.OnDeletePicture += new IBelbeNiaObjEvents_OnDeletePictureEventHandler(this.OnArionDeletePicture);

				// Only the exact string "true" selects the configured account; any other value
				// uses the logged-in user's credentials.
				if (this._defaultLogin == "true")
				{
					this._arion.UserName = this._username;
					this._arion.Password = this._password;
				}
				else
				{
					this._arion.UserName = LoggedUserProfile.UserName;
					this._arion.Password = PrireRel.Framework.Statics.TMCUser.Password;
				}

				this._arion.ClientCaption = Application.ProductName;
				this._arion.ArionPath = this._arionPath;
				this._arion.ClientHWND = WrapperWindow.Handle.ToInt32();
				this._arion.UserIsSysAdmin = false;
				this._arion.UserHasWriteAccess = true;
				this._arion.CareGiverName = LoggedUserProfile.UserName;
			}

			// Runs on every click, even when the object already exists.
			this._arion.SetActivePatient(_patient.EntityId, true);
		}

		/// <summary>
		/// Opens the image file in the program that shows such files.
		/// </summary>
		private void OpenImage(object sender, UicEventArgs args)
		{
			ImageInfo detail = args.InfoPack as ImageInfo;
			System.Diagnostics.Process.Start(FileHelper.FindFileInSubDirs(_arionCatalogPath, detail._imageFileName));
		}

		/// <summary>
		/// Setting canSave to true lets Arion go ahead with the save.
		/// </summary>
		private void OnArionBeforeSavePicture(int patientNr, int pictureNr, string pictureName, ref bool canSave)
		{
			// necessary for arion to work
			canSave = true;
		}

		private void OnArionSavePicture(int patientNr, int pictureNr, string pictureName, DateTime saveTime,
			object layers, object categories)
		{
			// Failures are logged rather than passed back into Arion's event call.
			try
			{
				string catalogPath = string.Empty;
				ImageInfo buffer = new ImageInfo();

				int i = pictureName.IndexOf("_");
				int j = pictureName.IndexOf(".");
				string imageNumber = pictureName.Substring(i + 1, j - i - 1);

				// The object is stored before it is filled; since the hash holds the same object,
				// the fields set below still reach it.
				this._imageHash[int.Parse(imageNumber)] = buffer;

				foreach (ILayerObject ilo in layers as Array)
				{
					Console.WriteLine(ilo.Name);
				}

				foreach (BelbeNia.IPictureCategories pictCat in categories as Array)
				{
					// catalogPath stays empty unless one category matches the configured catalog
					// name, and AddImage then gets an empty path.
					if (pictCat.CategoryName == this._arionCatalogName)
					{
						catalogPath = this._arionCatalogPath;
					}
					buffer._categoryNames.Add(pictCat.CategoryName);
					buffer._categoryNumbers.Add(pictCat.CategoryNr);
				}

				buffer._imageFileName = pictureName;
				buffer._imageDateTime = saveTime;
				// A null note is written as "" at save through the ?? in SaveXRaySchema.
				buffer._note = null;
				this._ctrl.AddImage(catalogPath, buffer);
				this.MenuItemSave.Enabled = true;
			}
			catch (Exception ex)
			{
				log.Fatal("Unable to process the save event from Arion", ex);
			}
		}

		private void SaveXRaySchema(object sender, EventArgs e)
		{
			_ctrl.SaveImageInfo();

			_CBM.Edit();

			// Each save creates a new result item instead of changing the loaded one, so earlier
			// items stay in the intervention's results.
			ResultItem ri = _CBM.createResultItem(_sksCode);
			_rItemLatest = ri;
			_rItem = ri;

			string imageData = string.Empty;
			ImageInfo buffer;

			foreach (DictionaryEntry de in _imageHash)
			{
				buffer = (ImageInfo)de.Value;
				string catagories = string.Empty;

				// Each name is put in front of the others, so names A then B are stored as "B|A".
				foreach (string s in buffer._categoryNames)
				{
					if (catagories != string.Empty)
						catagories = s + "|" + catagories;
					else catagories = s;
				}

				// Entries are put in front of each other in Hashtable order, which is not fixed,
				// and each ends in ';', so the list ends with ';', which ReadPictureData skips.
				// '%' is escaped before ';', so a note "a;b%" is stored as "a%3Bb%25".
				imageData = buffer._imageFileName + "," + catagories
					+ "," + buffer._imageDateTime.ToShortDateString()
					+ "," + (buffer._note ?? "").Replace("%", "%25").Replace(";", "%3B") + ";" + imageData;
			}

			ri.addString(XRayUIP.SKS_XRAY_IMAGE_DATA, imageData);
			// Today's date is the value ReadPictureData compares to find the latest item.
			ri.addDate(XRayUIP.SKS_XRAY_IMAGE_DATE, DateTime.Today);

			_intervention.Results.Add(ri);
			ri.Status.SKScode = "TMTAB01";
			_CBM.Commit();
			// Set after Commit so the item shown is the saved one.
			this.CurrentResultItem = ri;

			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
			{
				MenuItemApprove.Enabled = !_rItem.Status.isApproved;
			}
			else
			{
				MenuItemApprove.Enabled = false;
			}

			MenuItemSave.Enabled = false;
		}

		private void DeleteImage(object sender, UicEventArgs args)
		{
			ImageInfo detail = args.InfoPack as ImageInfo;
			int i = detail._imageFileName.IndexOf("_");
			int j = detail._imageFileName.IndexOf(".");
			string imageNumber = detail._imageFileName.Substring(i + 1, j - i - 1);
			// Only the hash entry is removed; stored data changes at the next save.
			_imageHash.Remove(int.Parse(imageNumber));
			MenuItemSave.Enabled = true;
		}

		private void FormDirty(object sender, EventArgs e)
		{
			MenuItemSave.Enabled = true;
		}

		private void OnArionBeforeDeletePicture(int PatientNr, int PictureNr,
			string PictureName, ref bool CanDelete)
		{
			// FindPicture returns false, so CanDelete is always set to false.
			CanDelete = this.FindPicture(PictureName);
		}

		private void OnArionDeletePicture(int PatientNr, int PictureNr, string PictureName)
		{
		}

		private void ExportImage(object sender, UicEventArgs args)
		{
			ImageInfo detail = args.InfoPack as ImageInfo;
			SaveFileDialog sfdDialog = new SaveFileDialog();
			sfdDialog.DefaultExt = ".bmp";
			sfdDialog.Filter = "BMP files (*.bmp) | *.bmp | All files (*.*) | *.*";

			if (sfdDialog.ShowDialog() == DialogResult.Cancel)
				return;

			const int headerHeight = 20;
			const int footerHeight = 20;
			const int printextsize = 13;

			Bitmap xrayImage = new Bitmap(FileHelper.FindFileInSubDirs(_arionCatalogPath, detail._imageFileName));
			// A 400x300 image gives a 400x345 canvas: black header rows 0 to 19 and black footer
			// rows 325 to 344.
			Bitmap xrayWatermark = new Bitmap(xrayImage.Width, xrayImage.Height + 25 + footerHeight);
			Graphics wgraphics = Graphics.FromImage(xrayWatermark);
			for (int i = 0; i < headerHeight; i++)
			{
				for (int j = 0; j < xrayImage.Width; j++)
				{
					xrayWatermark.SetPixel(j, i, Color.Black);
				}
			}

			wgraphics.DrawImage(xrayImage, 0, headerHeight, xrayImage.Width, xrayImage.Height + headerHeight);
			for (int i = xrayImage.Height + 25; i < xrayImage.Height + 25 + footerHeight; i++)
			{
				for (int j = 0; j < xrayImage.Width; j++)
				{
					xrayWatermark.SetPixel(j, i, Color.Black);
				}
			}

			Font printfont = new Font("Times New Roman", printextsize);
			SolidBrush brush = new SolidBrush(Color.White);
			RectangleF rect = new RectangleF(1, 1, 200, headerHeight);
			// The patient's CPR goes at the left of the header, and the image date is
			// right-aligned by moving its box left by its measured width.
			wgraphics.DrawString("CPR: " + _patient.PersonCpr, printfont, brush, rect, StringFormat.GenericDefault);
			SizeF f = wgraphics.MeasureString(detail._imageDateTime.ToShortDateString(), printfont);
			rect = new RectangleF(xrayImage.Width - f.Width, 1, xrayImage.Width, headerHeight);
			wgraphics.DrawString(detail._imageDateTime.ToShortDateString(), printfont, brush, rect, StringFormat.GenericDefault);

			rect = new RectangleF(1, xrayImage.Height + 25, 200, xrayImage.Height + 25 + footerHeight);
			// The footer holds the user's display name on the left and today's date on the right.
			wgraphics.DrawString(LoggedUserProfile.DisplayName, printfont, brush, rect, StringFormat.GenericDefault);
			f = wgraphics.MeasureString(DateTime.Today.ToShortDateString(), printfont);
			rect = new RectangleF(xrayImage.Width - f.Width, xrayImage.Height + 25,
				xrayImage.Width, xrayImage.Height + 25 + footerHeight);
			wgraphics.DrawString(DateTime.Today.ToShortDateString(), printfont, brush, rect, StringFormat.GenericDefault);
			xrayWatermark.Save(sfdDialog.FileName, System.Drawing.Imaging.ImageFormat.Bmp);
			brush.Dispose();
			printfont.Dispose();
			wgraphics.Dispose();
		}

		public override void NotifyEnvironmentChange(PrireRel.CybeTor.Framework.FunctionArguments args)
		{
			// A missing or wrong-typed value leaves _rItem null, and ReadPictureData then picks
			// the latest stored result again.
			_rItem = args["newResultItem"] as ResultItem;
			_ctrl.Reset();
			ReadPictureData();
			this.CurrentResultItem = _rItem;
			MenuItemSave.Enabled = false;

			if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
			{
				// Approving is offered only when the shown item is the one most recently loaded or
				// saved here.
				if (ReferenceEquals(_rItem, _rItemLatest))
				{
					MenuItemApprove.Enabled = !_rItem.Status.isApproved;
				}
				else
				{
					MenuItemApprove.Enabled = false;
				}
			}
			else
			{
				MenuItemApprove.Enabled = false;
			}
		}

		private void OnMenuItemApproveClick(object sender, EventArgs e)
		{
			_CBM.Edit();

			ResultItem ri = CurrentResultItem;
			// Approves whatever item is current, which SaveXRaySchema and NotifyEnvironmentChange
			// keep up to date.
			ri.Status.Approve(LoggedUserProfile.UserId);

			_CBM.Commit();
			MenuItemApprove.Enabled = false;
			// Recomputed from the status after Commit, so Approve comes back on only if the
			// approval did not take.
			MenuItemApprove.Enabled = !ri.Status.isApproved;
			CurrentResultItem = ri;
		}

		private void CloseUIP(object sender, EventArgs e)
		{
			Close();
		}

		/// <summary>
		/// With pending changes the user must confirm discarding them, and "No" keeps the module
		/// open. The BelbeNia object is logged out and released before the base close.
		/// </summary>
		public override void Close()
		{
			// An enabled Save means unsaved changes; answering No returns without closing
			// anything.
			if (MenuItemSave.Enabled)
			{
				if (MessageBox.Show("Slet rettelser?", "TASJA", MessageBoxButtons.YesNo) ==
					DialogResult.Yes)
				{
					if (this._arion != null)
					{
						// The Arion session is logged out and the COM reference released before
						// base.Close.
						this._arion.LogOutArion();
						if (System.Runtime.InteropServices.Marshal.IsComObject(this._arion))
							System.Runtime.InteropServices.Marshal.ReleaseComObject(this._arion);
					}

					base.Close();
				}
			}
			else
			{
				if (this._arion != null)
				{
					this._arion.LogOutArion();
					if (System.Runtime.InteropServices.Marshal.IsComObject(this._arion))
						System.Runtime.InteropServices.Marshal.ReleaseComObject(this._arion);
				}

				base.Close();
			}
		}

		private void OnStatusApproved(object sender, EventArgs e)
		{
			// Raised by the status of the item loaded at start; the menu item is disabled and the
			// current item set again.
			MenuItemApprove.Enabled = false;
			CurrentResultItem = _rItem;
		}

		#endregion

		#region IDynamicSchemaUIP Members

		public bool DynamicIsValid()
		{
			// Always valid; the image list is not checked.
			return true;
		}

		public void DynamicDataLoad(InterventionItem ii, ResultItem ri, string state)
		{
		}

		public string DynamicDataSave(InterventionItem ii)
		{
			// Saves only when there are unsaved changes; the returned value is always a single
			// space.
			if (MenuItemSave.Enabled)
				this.SaveXRaySchema(null, null);

			return " ";
		}

		#endregion
	}

	/// <summary>
	/// Carries one object, an ImageInfo in this module, from the control's image events to the
	/// handlers.
	/// </summary>
	public class UicEventArgs : EventArgs
	{
		private readonly object _infoPack;

		public UicEventArgs(object someObj)
		{
			_infoPack = someObj;
		}

		public object InfoPack
		{
			get { return _infoPack; }
		}
	}

	public class PictureControl : PictureBox, PrireRel.Controls.Interfaces.IPrintableControl
	{
		public PictureControl()
		{
		}

		#region IPrintableControl Members

		/// <summary>
		/// Returns null when there is no image.
		/// </summary>
		public string DivName()
		{
			if (Image != null)
				return "picture";
			else return null;
		}

		public object AsHtml(StringBuilder sb)
		{
			// GetTempFileName creates the file even without an image. The image is saved there as
			// BMP and its file URI becomes the img src; the method always returns null.
			string png = System.IO.Path.GetTempFileName();
			if (Image != null)
			{
				Image.Save(png, System.Drawing.Imaging.ImageFormat.Bmp);
				Uri uri = new Uri(png);
				sb.Append("<img src = '" + uri.AbsoluteUri + "' />");
			}
			return null;
		}

		#endregion
	}
}
