/*
 * Lets a user pick active dynamic schema definitions from a list and write each one to its own
 * ".sd" text file in a chosen folder. Starting the function builds the control, makes Cancel close
 * the tool, adds an Export command and fills the list with definitions filtered on isDynamic and
 * isActive. Export_Click collects the selected definitions and passes them with the folder to the
 * static ExportSchemaDefinitions. It then reports which were written by comparing the selection
 * against the returned list.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.General.SchemaData;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.DynamicSchema.UI.Export
{
	public class ExportUIP : ToolContextUIPBase
	{
		private ctrlExport ctrl;

		public ExportUIP()
		{
			base.FunctionID = "M4040_1";
			base.FunctionName = "Export Schemas";
			setWrappingContext(enumUIPContext.Tool);
		}

		public override void startFunction()
		{
			base.startFunction();
			// Both overloads call their base start, so the base runs twice before InitUIP.
			startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction(args);
			InitUIP();
		}

		private void InitUIP()
		{
			this.ctrl = new ctrlExport();
			base.MainControl = ctrl;
			base.MenuItemApply = null;
			base.MenuItemOK = null;
			base.MenuItemCancel.Click += OnCancelClick;
			CommandBase cmdExcel = new CommandBase("&Export");
			cmdExcel.Click += Export_Click;
			AddDynamicMenuItem(cmdExcel);

			InitListBox();
		}

		private void OnCancelClick(object sender, EventArgs e)
		{
			Close();
		}

		private void Export_Click(object sender, EventArgs e)
		{
			if (ctrl.CLV.SelectedItems.Count > 0)
			{
				var result = ctrl.folderBrowserDialog1.ShowDialog(WrapperWindow);
				if (result == DialogResult.OK)
				{
					var selectedObjects = new List<SchemaDefinitionObject>();
					foreach (ListViewItem lvi in ctrl.CLV.SelectedItems)
					{
						// The cast expects each list item's Tag to hold a SchemaDefinitionObject.
						selectedObjects.Add((SchemaDefinitionObject)(lvi.Tag));
					}
					var successList = ExportSchemaDefinitions(selectedObjects, ctrl.folderBrowserDialog1.SelectedPath);
					var sb = new System.Text.StringBuilder();
					var sb2 = new System.Text.StringBuilder();
					// Selecting A, B and C where B has no XML gives sb "A\nC\n" and sb2 "B\n".
					foreach (var schema in selectedObjects)
					{
						if (successList.Contains(schema))
						{
							sb.Append(schema.Name + "\n");
						}
						else
						{
							sb2.Append(schema.Name + "\n");
						}
					}
					if (sb2.Length>0)
					{
						MessageBox.Show(WrapperWindow, "The following " + successList.Count + " schemas was successfully exported:\n\n" + sb + "\nThe following schemas could not be exported as they had no data:\n\n:" + sb2);
					}
					else
					{
						MessageBox.Show(WrapperWindow, "The following " + successList.Count + " schemas was all successfully exported:\n\n" + sb);

					}
				}
			}
			else
			{
				MessageBox.Show(WrapperWindow, "Select schemas to export");
			}
		}

		private void InitListBox()
		{
			var filters = new DataFilterList();

			filters.Add(new SingleFieldFilter("isDynamic", true));
			filters.Add(new SingleFieldFilter("isActive", true));
			var list = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(filters);

			ctrl.CLV.ListViewFormat = new ExportViewFormat();
			ctrl.CLV.DataList = list;
		}

		public static List<SchemaDefinitionObject> ExportSchemaDefinitions(List<SchemaDefinitionObject> schemas, string path)
		{
			var SuccessList = new List<SchemaDefinitionObject>();
			foreach (SchemaDefinitionObject schemadef in schemas)
			{
				// A fresh generator is made for each schema, so groups read later belong to this
				// schema only.
				DQGenerator dqg = new DQGenerator(false);
				// Schema data is fetched by the definition's id as a string.
				var xml = ((SchemaDataObject)(DataManagerFactory.SchemaDataDataManager.GetObjectByID(schemadef.Id.ToString()))).ConfigData;
				// A definition with null XML is left out of the returned list, and Export_Click
				// lists it as having no data.
				if (xml == null)
				{
					log.WarnFormat("Skipping export of schema with schemadefinitionid : {0} because schemadata/xml was null.", schemadef.Id);
					continue;
				}
				var dqobjs = dqg.GetAllObjects(xml);
				var groups = new List<Group>(dqg.GetAllGroups().Values);

				var xmlData = DQGenerator.GenerateXML(dqobjs, groups);

				var clinic = "";
				// Clinic ids 3, 7 and 12 become "3,7,12", and an empty id list leaves "".
				foreach (int clinicid in schemadef.ClinicIds)
				{
					if (clinic != "") clinic += ",";
					clinic += clinicid.ToString();
				}

				// Each field sits on its own CRLF-terminated line. The version uses "HH", a
				// 24-hour clock, so 14:05 and 02:05 come out as "14:05" and "02:05".
				var data = $"Name:{schemadef.Name}\r\nTypeId:{schemadef.TypeId}\r\nSKSCode:{schemadef.SKSKode}\r\nVersion:{schemadef.Version.ToString("dd-MM-yyyy HH:mm:ss")}\r\nClinics:{clinic}\r\nXML:{xmlData}\r\n";

				// The file name is "schema_" plus the definition name, so two schemas with the
				// same name write to the same path.
				StreamWriter sw = new StreamWriter(path + @"\schema_" + schemadef.Name + ".sd");
				sw.Write(data);
				sw.Close();

				// A definition is added only after its file is written.
				SuccessList.Add(schemadef);
			}
			return SuccessList;
		}

		/// <summary>
		/// A single static logger is shared by every instance and named after the declaring type.
		/// </summary>
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
	}
}
