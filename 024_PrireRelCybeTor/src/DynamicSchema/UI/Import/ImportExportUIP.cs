/*
 * Lets the user load schema definition text files into a list, check them, and store them as new
 * active dynamic schemas. Add Files reads each chosen file through ImportSchemaDefinition, which
 * splits the fixed header lines from the XML body. AddToListView then shows one row per schema,
 * with the parsed object in the row's Tag. Import walks those rows, skips names that already have
 * an equal or newer stored version, and creates the rest. The import command's Enabled flag is
 * shared state: file checks, the type combo and each finished import all set it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using System.Drawing;
using PrireRel.Data;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.Framework;
using PrireRel.Data.Filters;

using PrireRel.General;
using System.Xml.Serialization;
using System.Globalization;
using PrireRel.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.Import
{
	public class ImportExportUIP : ToolContextUIPBase
	{
		/// <summary>
		/// Created in InitUIP and null until startFunction runs, so every handler here depends on
		/// that call having happened first.
		/// </summary>
		ctrlImportExport ctrl;
		/// <summary>
		/// Kept so the import command can be toggled; it starts disabled and is enabled by valid
		/// files or by a type selection.
		/// </summary>
		ICommand importButton;

		public ImportExportUIP()
		{
			FunctionID = "M4040_2";
			FunctionName = "Import Schemas";
			
			setWrappingContext(enumUIPContext.Tool);
		}
		
		/// <summary>
		/// Runs the base start without arguments, then the overload, which builds the UI through
		/// InitUIP.
		/// </summary>
		public override void startFunction()
		{
			base.startFunction();
			startFunction(null);
		}
	
		public override void startFunction(PrireRel.CybeTor.Framework.FunctionArguments args)
		{
			base.startFunction(args);
			InitUIP();
		}
	

		private void InitUIP()
		{
			// Only Cancel is wired here; Apply and OK are cleared.
			ctrl = new ctrlImportExport();
			MainControl = ctrl;
			MenuItemApply = null;
			MenuItemOK = null;
			MenuItemCancel.Click += new System.EventHandler(this.OnCancelClick);

			CommandBase addCmd;

			// Add all the UIP's buttons to the toolbar
			addCmd = new CommandBase("&Add Files");
			addCmd.Click += new EventHandler(this.buttonAddFile_Click);
			AddDynamicMenuItem(addCmd);

			addCmd = new CommandBase("&Import Schemas");
			addCmd.Click += new EventHandler(this.Import_Click);
			importButton = addCmd;
			importButton.Enabled = false;
			AddDynamicMenuItem(addCmd);
			
			DataList schemaTypeList = PrireRel.CybeTor.Data.DataManagerFactory.SchemaTypeDataManager.GetDataList();
			ctrl.comboBoxSchemaType.Bind(schemaTypeList, "Name", "<none>");
		
			ctrl.comboBoxSchemaType.SelectedIndexChanged +=
				new EventHandler(comboBoxSchemaType_SelectedIndexChanged);
						
		}
		
		private void Import_Click(object sender, EventArgs e)
		{
			if(ctrl.listView1.Items.Count == 0)
			{
				MessageBox.Show(WrapperWindow, "Add files to import");
				return;
			}

			DataList schemaDefDataList;
			DataFilterList filterList;
			ArrayList al;
			// Stays null when nothing is selected, and each schema then keeps the TypeId parsed
			// from its file.
			SchemaTypeObject typeObject = null;

			if(ctrl.comboBoxSchemaType.SelectedItem != null)
			{
				typeObject = (ctrl.comboBoxSchemaType.SelectedItem as SchemaTypeObject);
			}

			int imports = 0;
			foreach(ListViewItem lvi in ctrl.listView1.Items)
			{
				SchemaDefinitionObject sdo = (SchemaDefinitionObject)lvi.Tag;

				// First query looks for an active dynamic schema with the same name whose version
				// is at or after the file's version. A match means the file is not newer, so the
				// row is skipped with a message and gets no status.
				filterList = new DataFilterList();			
				filterList.Add(new SingleFieldFilter("isDynamic", true));
				filterList.Add(new SingleFieldFilter("isActive", true));
				filterList.Add(new SingleFieldFilter("name", sdo.Name));
				filterList.Add(new SingleFieldDateTimeRangeFilter("version", sdo.Version, DateTime.MaxValue));
			
				schemaDefDataList = PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.GetDataList(filterList);
				if(schemaDefDataList.Count > 0)
				{
					MessageBox.Show(WrapperWindow,
									string.Format("A schema named '{0}' already exists", sdo.Name));
				}
				else
				{
					// Second query drops the version bound; an older active schema with this name
					// lends its SKS code to the new one, replacing whatever code the file gave.
					filterList = new DataFilterList();
					filterList.Add(new SingleFieldFilter("isDynamic"     , true));
					filterList.Add(new SingleFieldFilter("isActive",true));
					filterList.Add(new SingleFieldFilter("name", sdo.Name));
				
					schemaDefDataList = PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.GetDataList(filterList);
					if(schemaDefDataList.Count > 0)
					{
						al = schemaDefDataList.ToArrayList();
						sdo.SKSKode = ((SchemaDefinitionObject)al[0]).SKSKode;
					}
			
					if(typeObject != null)
					{
						sdo.TypeId = typeObject.Id;
					}
					try
					{
						// Create stores the definition; any exception marks the row failed and is
						// only written to the console.
						PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.Create(sdo);
						
						imports++;
						SetImportStatus("success", lvi);
						lvi.ForeColor = Color.Green;
					}
					catch(Exception ex)
					{
						System.Console.Write(ex);
						SetImportStatus("failed", lvi);
					}
				}
			}
			// Skipped rows and failures both lower the count, so any row that was not created
			// leads to the generic failure message.
			if(imports == ctrl.listView1.Items.Count)
			{
				MessageBox.Show(WrapperWindow, imports.ToString() + " schemas imported successfully");
			}
			else
			{
				MessageBox.Show(WrapperWindow, "Some schemas failed during import. Check if you have created clinics and schema types correctly and retry!");
			}

			// Disabled after each run; the rows stay in the list, and only new files or a type
			// selection enable the command again.
			importButton.Enabled = false;
		}

		/// <summary>
		/// Rows from AddToListView have three columns (name, version, clinics); the first status
		/// adds a fourth column and later ones overwrite it, e.g. a type error is replaced by
		/// "success".
		/// </summary>
		private void SetImportStatus (string status, ListViewItem lvi)
		{
			if(lvi.SubItems.Count == 3)
			{
				lvi.SubItems.Add(status);
			}
			else
			{
				lvi.SubItems[3].Text = status;
			}
		}

		private void OnCancelClick(object sender, EventArgs e)
		{
			Close();
		}
		private void buttonAddFile_Click(object sender, EventArgs e)
		{
			// canImport is ANDed over all chosen files, so one file that returns false leaves the
			// import command disabled, while rows added earlier stay in the list.
			DialogResult result = ctrl.odlg.ShowDialog(WrapperWindow);
			if(result == DialogResult.OK)
			{
				bool canImport = true;
				
				foreach(string filename in ctrl.odlg.FileNames)
				{
					canImport &= ImportFile(filename);
				}

				importButton.Enabled = canImport;
			}
		}

		/// <summary>
		/// Returns AddToListView's verdict for a parsed file; a read or parse exception is shown in
		/// a message box and no row is added.
		/// </summary>
		private bool ImportFile(string filename)
		{
			//get the file contents
			bool canImport = true;
			
			try
			{
				StreamReader reader = new StreamReader(filename);
				string s = reader.ReadToEnd();
				reader.Close();

				// An unchecked preserve box both asks ImportSchemaDefinition to strip SKS codes
				// from the XML and blanks the schema's own SKS code just below.
				SchemaDefinitionObject sdo = ImportSchemaDefinition(s, !ctrl.chkPreserveSKSCodes.Checked);
				// bring values from the form's fields rather than from the schema object's original values
				// use checkbox's chsecked property

				sdo.SKSKode = (ctrl.chkPreserveSKSCodes.Checked == true ? sdo.SKSKode : "");
				// to change available but non-used property 
				sdo.Name = sdo.Name;

				canImport = false;

				return AddToListView(sdo);
			}
			catch (Exception e)
			{
				System.Console.Write(e);
				MessageBox.Show(WrapperWindow, e.Message);
			}
			return canImport;
		}

		private bool AddToListView(SchemaDefinitionObject sdo)
		{
			string clinicids = "";
			ListViewItem lvi;
			try
			{
				// Clinic ids are joined with " ,", e.g. 3 and 7 give "3 ,7"; an exception while
				// enumerating keeps what was joined so far.
				foreach(int id in sdo.ClinicIds)
				{
					if(clinicids != "")
					{
						clinicids += " ,";
					}
					clinicids += id.ToString();
				}
			}
			catch (Exception) {}

			// Version is shown in the same format ImportSchemaDefinition parses.
			lvi = new
				ListViewItem(new string[]{sdo.Name, sdo.Version.ToString("dd-MM-yyyy HH:mm:ss"), 
														 clinicids});
			lvi.Tag = sdo;
			ctrl.listView1.Items.Add(lvi);
			// The row is added even with an unknown type, shown in red with the reason in the
			// status column, and false keeps the import command disabled.
			if(!IsSchemaTypeValid(sdo))
			{
				lvi.ForeColor = Color.Red;
				SetImportStatus(string.Format("SchemaTypeId '{0}' does not exist", sdo.TypeId), lvi);
				return false;
			}
			return true;
		}

		private bool IsSchemaTypeValid(SchemaDefinitionObject sdo)
		{
			// Valid only when exactly one schema type has this id.
			return (PrireRel.CybeTor.Data.DataManagerFactory.SchemaTypeDataManager.GetDataList(new SingleFieldFilter("id", sdo.TypeId.ToString())).Count == 1);
		}
		
		/// <summary>
		/// Enables the import button when a schema type gets selected in the comboBoxSchemaType combo box.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void comboBoxSchemaType_SelectedIndexChanged(object sender, EventArgs e)
		{
			// This runs apart from the file checks, so picking a type enables import even after a
			// file was flagged; Import_Click then gives every schema the chosen type's id.
			if(importButton.Enabled == false && ctrl.comboBoxSchemaType.SelectedItem != null)
			{
				importButton.Enabled = true;
			}
		}
		
		static private string GetString(string sPrefix, string s)
		{
			// Null or empty lines pass through unchanged. Otherwise the prefix must match, e.g.
			// "Name: Foo " with "Name:" gives "Foo"; any other text throws and aborts the whole
			// file.
			if(s == null || s.Length == 0)
			{
				return s;
			}

			if(s.StartsWith(sPrefix))
			{	
				return s.Substring(sPrefix.Length).Trim();
			}
			
			throw new Exception("Invalid string");
		}
		
		/// <summary>
		/// Expects five header lines in fixed order (Name, TypeId, SKSCode, Version, Clinics),
		/// followed by the rest of the text, which must start with "XML:".
		/// </summary>
		static public SchemaDefinitionObject ImportSchemaDefinition(string sdata, bool ripDynamicSKSCodes)
		{
			StringReader reader = new StringReader(sdata);
							
			string name = GetString("Name:", reader.ReadLine());
			string typeId = GetString("TypeId:", reader.ReadLine());
			string sksCode = GetString("SKSCode:", reader.ReadLine());
			string version = GetString("Version:", reader.ReadLine());
			string strClinics = GetString("Clinics:", reader.ReadLine());
			string xml = GetString("XML:", reader.ReadToEnd());
			reader.Close();
				

 			// The XML is parsed into question objects and groups and written back out: ExportXML
 			// when SKS codes are to be stripped, GenerateXML otherwise.
 			DQGenerator dynGen = new DQGenerator(false);
 			
 			List<DQObject> dqList = dynGen.GetAllObjects(xml);
 			List<Group> groups = new List<Group>(dynGen.GetAllGroups().Values);

			if (ripDynamicSKSCodes)
			{
	 			xml = DQGenerator.ExportXML(dqList, groups);
 			}
 			else
 			{
	 			xml = DQGenerator.GenerateXML(dqList, groups);
 			}
 			
			
			SchemaDefinitionObject sdo = new SchemaDefinitionObject();
				
			sdo.Name = name;
			sdo.IsActive = true;
			sdo.IsDynamic = true;
			sdo.ModuleNumber = "";
			sdo.SKSKode = sksCode;
			// A TypeId or Version that fails to parse is ignored, leaving the new object's
			// default; IsSchemaTypeValid later decides whether the row is usable.
			try
			{
				sdo.TypeId = Int32.Parse(typeId);
			}
			catch(Exception) {}
			try
			{
				sdo.Version = DateTime.ParseExact(version, "dd-MM-yyyy HH:mm:ss", CultureInfo.InvariantCulture);
			}	
			catch (Exception) {}

			// Each comma-separated piece that parses as an integer becomes a clinic id; empty and
			// non-numeric pieces are dropped, e.g. "3, 7,,x" gives 3 and 7.
			ArrayList al = new ArrayList(strClinics.Split(new Char[]{','}));
			foreach(string s in al)
			{
				int cid;
				if((s.Trim().Length > 0) && (Int32.TryParse(s, out cid)))
				{
					sdo.ClinicIds.Add(cid);
				}
			}

			sdo.ConfigData = xml;
			
			return sdo;
		}
	}
}
