/*
 * Prints a patient's schema results one by one, either as HTML or through each schema's own
 * module. startFunction needs a patient argument. PrintPatientSchemasAll then sets the Internet
 * Explorer page-setup header and footer in the registry to the patient and current user, prints,
 * and puts the saved values back in a finally block. GetNewestSchemas and GetSchemas fill toShow
 * and _matchingInterventions with the result to print per key and its intervention, and
 * PrintSchema looks both up by that key. Both dictionaries are fields, so entries from earlier
 * calls on the same instance stay and are printed again.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Microsoft.Win32;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.General;
using PrireRel.General.SchemaData;

using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.Data;
using PrireRel.Data.Filters;
using System.Windows.Forms;


using PrireRel.CybeTor.DynamicSchema;
using System.Collections;

namespace PrireRel.CybeTor.DynamicSchema.UI.Print
{
	public class PrintUIP : ToolContextUIPBase
	{
		/// <summary>
		/// Created in startFunction; PrintSchema adds each question panel to it.
		/// </summary>
		private ctrlPrint ctrl;

		/// <summary>
		/// Set before each dynamic schema loads, and read by the launch handler and by
		/// InitializeUIPControls.
		/// </summary>
		private InterventionItem currentIntervention;
		private ContinuationBusinessManager cbm;
		private IPatient P;
		/// <summary>
		/// Keyed by GepjId plus SKS code plus "#" and the intervention's position, or "##" and a
		/// child number; each key holds the result with the latest documented date seen.
		/// </summary>
		public Dictionary<string, ResultItem> toShow = new Dictionary<string, ResultItem>();
		/// <summary>
		/// Uses the same keys as toShow and holds the intervention each chosen result belongs to.
		/// </summary>
		public Dictionary<string, InterventionItem> _matchingInterventions = new Dictionary<string, InterventionItem>();

		public PrintUIP()
		{
			FunctionID = "M4040_3";
			FunctionName = "Print Schemas";

			setWrappingContext(enumUIPContext.Tool);
		}

		public override void startFunction(PrireRel.CybeTor.Framework.FunctionArguments args)
		{
			// Without a patient nothing is created or printed.
			if(args["patientObject"] == null)
			{
				return;
			}
			
			this.P = (IPatient)args["patientObject"];
			ctrl = new ctrlPrint();
			MainControl = ctrl;
			PrintPatientSchemasAll();
		}

		public void PrintPatientSchemasAll()
		{
			this.cbm  = BusinessManagers.continuationBusinessManager(P);

			//Changing the IE options
			RegistryKey pageSetup = null;
			string currentHeader = null;
			string currentFooter = null;
			// Header and footer carry Internet Explorer page-setup codes for page numbers, date
			// and time.
			string headerText = P.PersonFirstName + " " + P.PersonLastName + " - (" + Formatter.MassageCPRString(P.PersonCpr) + ")&b Side &p af &P";
			string footerText = "Bruger: " + PrireRel.Framework.Statics.CurrentUser.Name + "&b Printet: &d &t";
			if (footerText != null || headerText != null)
			{
				try
				{
					pageSetup = 
						Registry.CurrentUser.OpenSubKey(
						@"software\Microsoft\Internet Explorer\PageSetup", true );

					if(pageSetup != null)
					{
						if( headerText != null )
						{
							// The old values are saved for the finally block; a missing value
							// reads as the default 0 and would be written back as "0".
							currentHeader = pageSetup.GetValue("header", 0).ToString();
							pageSetup.SetValue( "header", headerText );
						}
						if ( footerText != null )
						{
							currentFooter = pageSetup.GetValue("footer", 0).ToString();
							pageSetup.SetValue( "footer", footerText );
						}
					}
					// When the key cannot be opened, pageSetup is null here and the exception
					// lands in the catch, which only logs.
					pageSetup.Flush();
				}
				catch(Exception er)
				{
					Console.WriteLine("Unable to change header and/or footer options for internet explorer via the registry.", er);
					Console.WriteLine("header not set : " + headerText);
					Console.WriteLine("footer not set : " + footerText);

					pageSetup = null;
				}
			}

			try
			{
				string [] SchemaPrintingOrder = {
													"TMTDE",
													"TMTDA",
													"TMTDK",
													"TMTDN",
													"TMTDIA",
													"TMTDAH",
													"TMTDJ",
													"TMTDD",
													"TMTDF",
													"TMTDAJ",
													"TMCDAA",
													"TMCDAC",
													"TMCDAB",
													"TMTDAL",
												};

				// Each pair is (result SKS code, toShow key); one code can appear under several
				// keys, and each of them is printed.
				List<KeyValuePair<string, string>> newestSchemas = GetNewestSchemas();

				// Listed codes print first in this fixed order, and each failure is shown in a
				// message box so the rest still print.
				foreach (var sksCode in SchemaPrintingOrder)
				{
					foreach (var schema in newestSchemas.Where( x => x.Key.Equals(sksCode) ) )
					{
						try
						{
							PrintSchema(schema.Value);
						}
						catch (Exception e)
						{
							MessageBox.Show("En fejl opstod under udskrivning af skemaet med SKS kode " + sksCode + "\n" + e.Message);
						}
					}
				}

				// Remaining codes follow in list order; an exception here stops printing, but the
				// finally block still restores the registry.
				foreach (var schema in newestSchemas.Where(x => !SchemaPrintingOrder.Contains(x.Key)))
				{
					PrintSchema(schema.Value);
				}
			}
			finally
			{
				//Reseting the IE options back to original values.
				if( footerText != null || headerText != null )
				{
					// The key is opened again because pageSetup may have been set to null or the
					// first attempt may have failed; failures while restoring are only logged.
					pageSetup = Registry.CurrentUser.OpenSubKey(@"software\Microsoft\Internet Explorer\PageSetup", true );

					if(pageSetup != null)
					{
						try
						{
							if(headerText != null)
							{
								pageSetup.SetValue( "header", currentHeader);
							}
							if(footerText != null)
							{
								pageSetup.SetValue( "footer", currentFooter);
							}
							pageSetup.Close();
						}
						catch(Exception e)
						{
							Console.WriteLine("Unable to restore header and/or footer options for internet explorer via the registry.", e);
							Console.WriteLine("header currently in reg : " + headerText);
							Console.WriteLine("footer currently in reg : " + footerText);
							Console.WriteLine("original header not restored : " + currentHeader);
							Console.WriteLine("original footer not restored : " + currentFooter);
						}
					}
				}
				else
				{
					Console.WriteLine("No custom header or footer");
				}
			}
		}

		/// <summary>
		/// Prepares P and cbm, which GetNewestSchemas needs, without touching the registry or
		/// printing.
		/// </summary>
		public void SetupInfo(IPatient patient)
		{
			this.P = patient;
			this.cbm  = BusinessManagers.continuationBusinessManager(P);
		}

		private void PrintSchema(string skemaSKSCode)
		{
			// Throws KeyNotFoundException for keys that GetSchemas did not fill.
			PrintSchema(toShow[skemaSKSCode], _matchingInterventions[skemaSKSCode]);
		}

		private void PrintSchema(ResultItem rItem, InterventionItem iItem)
		{
			//Get the SchemaDefinition
			DataList schemaDefsDataList = PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.GetDataList(new SingleFieldFilter("sKSKode", rItem.SKSCode));
			SchemaDefinitionObject sdObject;
			QuestionsPanel qp = null;
			StringBuilder sbOutput;
			
			
			// Only the first definition with this SKS code is used; with none, nothing is printed.
			if(schemaDefsDataList.First != null)
			{
				sdObject = (SchemaDefinitionObject)schemaDefsDataList.First;
					
					if(sdObject.IsDynamic)
					{
						sbOutput = PrintTools.PrintHtmlHeader(PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
						sbOutput.Append("<style type=\" text/css\" >#PageBreakAfter{page-break-after: always; }#PageBreakBefore{page-break-before: always; }  </style>");

						sbOutput.Append("<h2> Patient CPR : "+ Formatter.MassageCPRString(P.PersonCpr) + "</h2>");
						sbOutput.Append("<h2> Patient Navn : " + P.PersonFirstName + " " + P.PersonLastName + "</h2><br>");
						sbOutput.Append("<h2> Behandler : " + PrireRel.Framework.Statics.CurrentUser.Name + "</h2><br><br>");
					

						// The panel is kept tiny and placed on ctrl so its UIPLaunchEvent reaches
						// qPanel_UIPLaunchEvent.
						qp = new QuestionsPanel();
						qp.Width = 2;
						qp.Height = 2;
						qp.UIPLaunchEvent += qPanel_UIPLaunchEvent;
						ctrl.Controls.Add(qp); //neded to add this for event to register
						currentIntervention = iItem;

						// The layout XML is read from the schema data object that has the
						// definition's id.
						string xml = ((SchemaDataObject)PrireRel.CybeTor.Data.DataManagerFactory.SchemaDataDataManager.GetObjectByID(sdObject.Id.ToString())).ConfigData;
						qp.LoadXML(xml);

						// Stored answers are loaded first, then each question picks by the
						// result's documented date.
						LoadResultItem(rItem, qp);
						PickResultItem(rItem, qp);
						sbOutput.Append("<div id=\"PageBreakAfter\" >" + "<h3 > " + sdObject.Name + " </h3 ><br > "); //Added the name of the schema at the top of the printout
						
						//Add the answers to the printout
						PrintTools.PrintControls(qp.Controls, sbOutput);
						// A missing Documented or Decided status prints an empty date and empty
						// initials.
						sbOutput.Append("<br>Kommentar :  " + rItem.Status.Note);
						string dated;
						string init;
						if(rItem.Status.Documented != null)
						{
							dated = rItem.Status.Documented.Date.ToShortDateString();
							init = rItem.Status.Documented.Initials;
						}
						else
						{
							dated ="";
							init = "";
						}
						sbOutput.Append("<br>Rettet :  " + dated);
						sbOutput.Append("<br>Behandler ID :  " + init);

						if(rItem.Status.Decided != null)
						{
							dated = rItem.Status.Decided.Date.ToShortDateString();
							init =  rItem.Status.Decided.Initials;
						}
						else
						{
							dated = "";
							init = "";
						}
						sbOutput.Append("<br>Godkendt Dato :  " + dated);
						sbOutput.Append("<br>Godkendt :  " + init + "<br><br><br></div>");

						PrintTools.PrintHtmlFooter(sbOutput);// printer the html , ready

					}
					else
					{
						// Non-dynamic schemas print by launching their own module with print set,
						// and the launched UIP is closed as soon as the launch returns; without a
						// module number nothing is printed.
						if(!string.IsNullOrEmpty(sdObject.ModuleNumber))
						{
							PrireRel.CybeTor.Framework.FunctionArguments args = new FunctionArguments();

							args["interventionItem"] = iItem;
							args["resultItem"] = rItem;
							args["schemaDefinitionObject"] = sdObject;
							args["patientObject"] = P;
							args["print"] = true;

							LaunchFunctionEventAgrs lArgs = new LaunchFunctionEventAgrs(sdObject.ModuleNumber, args);
							OnFunctionLaunchRequest(this, lArgs);

							UIController.GetUIP(lArgs.LaunchedGuid).Close();
						}
					}


			}
		}

		private void qPanel_UIPLaunchEvent(object sender, UIPLaunchRequestEventArgs args)
		{
			// The panel's launch request is forwarded with the patient and the intervention being
			// printed; the host and the new UIP's guid are written back into the panel's
			// arguments.
			args.FunctionArgs["patientObject"] = P;
			args.FunctionArgs["interventionItem"] = currentIntervention;
			
            LaunchFunctionEventAgrs lfargs = new LaunchFunctionEventAgrs(args.FunctionID, args.FunctionArgs);
            lfargs.ViewPort = args.ViewPort;
			OnFunctionLaunchRequest(this, lfargs);
            args.HostUIP = this;
            args.GuidLaunchedUIP = lfargs.LaunchedGuid;
		}

		private void LoadResultItem(ResultItem ri, QuestionsPanel qPanel )
		{
			if(ri == null)
			{
				return;
			}
			
			
			
			ArrayList ansList = new ArrayList();
			foreach (string skscode in GetAllAnsSKSCodes(qPanel))
			{
				String value = "";
				
				// A single stored value is decoded directly. Several values are chunks prefixed
				// {seq00000}, {seq00001} and so on, joined in order and then decoded, e.g.
				// "{seq00000}AB" and "{seq00001}CD" give "ABCD". A chunk whose prefix does not
				// match its position is dropped, and no values leave the answer empty.
				string[] values = ri.getStringValueArray(skscode);
				if (values.Length == 1)
				{
					value = DynamicSchemaHelper.base64Decode(values[0]);
				}
				else if (values.Length > 1)
				{
					string buildStr = "";
					int sequenceNo = 0;
					foreach (string eachValue in values)
					{
						if (eachValue.StartsWith("{seq" + string.Format("{0:00000}", sequenceNo) + "}"))
						{
							buildStr = buildStr + eachValue.Substring(eachValue.IndexOf("}")+1);
						}
						sequenceNo++;
					}
					value = DynamicSchemaHelper.base64Decode(buildStr);
				}

				System.Console.WriteLine("{0} {1}", skscode, value);

				Answer an = new Answer();
				an.SKSCode = skscode;
				an.Key = skscode;
				an.Value = value;
				ansList.Add(an);
			}
			
			//Initialize this QuestionPanel before usage
			qPanel.InitializeUIPControls(currentIntervention, ri);
			
			// Answers are set only after the controls have been initialized with the current
			// intervention and result.
			qPanel.SetAnswers(ansList);
		}
		
		/// <summary>
		/// After LoadXML, the panel's answers give the SKS code of every question the schema
		/// defines.
		/// </summary>
		private ArrayList GetAllAnsSKSCodes(QuestionsPanel qPanel)
		{
			ArrayList col = new ArrayList();
			foreach (Answer an in qPanel.GetAnswers())
			{
				col.Add(an.SKSCode);
			}
			return col;
		}
		
		/// <summary>
		/// Every question item picks by the same documented date of this result.
		/// </summary>
		private void PickResultItem(ResultItem ri, QuestionsPanel qPanel)
		{
			if(ri == null)
			{
				return;
			}
			foreach(QuestionItem qi in qPanel.QuestionItems)
			{
				// Without a Documented status on the result there is no date to pick by, so
				// nothing is picked.
				if(ri.Status.Documented != null)
				{
					qi.PickResultItem(ri.Status.Documented.Date);
				}
			}
		}

		public List<KeyValuePair<string, string>> GetNewestSchemas()
		{
			HashSet<string> matchingResults = new HashSet<string>();
			IJournalItemFilter iJIF = new JournalItemFilterAND();
			// Diagnoses are used only when the department-journal filter includes them.
			iJIF.Add(new FilterJournalItemsByDeptJournal((DiagnoseItem)null));

			foreach (DiagnoseItem di in cbm.Diagnoses)
			{
				if (iJIF.IsIncluded(di))
				{
					// GetSchemas returns every key in toShow, which accumulates across calls, so
					// this reassignment still yields the keys of all included diagnoses.
					matchingResults = GetSchemas(di.Interventions);
				}
			}

			List<KeyValuePair<string, string>> newSchemas = new List<KeyValuePair<string, string>>();
			foreach (string key in matchingResults)
			{
				newSchemas.Add(new KeyValuePair<string, string>(toShow[key].SKSCode, key));
			}

			return newSchemas;
		}

		/// <summary>
		/// When iterating through interventions in a list, we find the "correct" ResultItem to show when the SKSCode match.
		/// This is done by getting the ResultItem headding up in the list.
		/// The correctnesses is decided by comparing documented date between result items.
		/// </summary>
		private HashSet<string> GetSchemas(InterventionCollection iCollection)
		{
			HashSet<string> retCol = new HashSet<string>();
			int iIndex = -1;
			int children = 0;

			// Only results whose SKS code belongs to some schema definition are taken from the
			// intervention itself.
			var sDefCol =  PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.GetDataList();

			List<string> deptSKSCodes = new List<string>();
			foreach (SchemaDefinitionObject schemaDefinitionObject in sDefCol)
			{
				deptSKSCodes.Add(schemaDefinitionObject.SKSKode);
			}
			
			
			// iIndex is the intervention's position in the collection, so equal codes on different
			// interventions get separate keys, e.g. GepjId 12 and code ABC at position 0 give
			// "12ABC#0".
			foreach (InterventionItem ii in iCollection)
			{
				iIndex++;
				foreach (ResultItem ri in ii.Results)
				{
					if(deptSKSCodes.Contains(ri.SKSCode))
					{
						//If already in the dictionary, check if this is newer than that one already in there.
						if (toShow.ContainsKey(ii.GepjId.ToString() + ri.SKSCode + "#" + iIndex.ToString()))
						{
							// An existing entry is kept only when both results are documented and
							// the stored one is later; otherwise the result now being read
							// replaces it.
							if (toShow[ii.GepjId.ToString() + ri.SKSCode + "#" + iIndex.ToString()].Status.Documented != null && ri.Status.Documented != null && toShow[ii.GepjId.ToString() + ri.SKSCode + "#" + iIndex.ToString()].Status.Documented.Date > ri.Status.Documented.Date)
							{
								continue;
							}
						}

						toShow[ii.GepjId.ToString() + ri.SKSCode + "#" + iIndex.ToString()] = ri;
						_matchingInterventions[ii.GepjId.ToString() + ri.SKSCode + "#" + iIndex.ToString()] = ii;
					}
				}

				children = 0;
				// Children are found by scanning all of cbm's interventions for this parent and
				// are numbered 1, 2, ... per parent, with a "##" key such as "45ABC##1". Their
				// results are not filtered by schema SKS codes.
				foreach (InterventionItem child in cbm.Interventions)
				{
					if(child.ParentIntervention == ii)
					{
						children++;
						foreach (ResultItem ri in child.Results)
						{
							if (toShow.ContainsKey(child.GepjId.ToString() + ri.SKSCode + "##" + children.ToString()))
							{
								if (toShow[child.GepjId.ToString() + ri.SKSCode + "##" + children.ToString()].Status.Documented != null && ri.Status.Documented != null && toShow[child.GepjId.ToString() + ri.SKSCode + "##" + children.ToString()].Status.Documented.Date > ri.Status.Documented.Date)
								{
									continue;
								}
							}
							toShow[child.GepjId.ToString() + ri.SKSCode + "##" + children.ToString()] = ri;
							_matchingInterventions[child.GepjId.ToString() + ri.SKSCode + "##" + children.ToString()] = child;
						}
					}
				}
			}

			// Returns every key in toShow, including keys from earlier calls.
			return new HashSet<string>(toShow.Keys);
		}
	}
}
