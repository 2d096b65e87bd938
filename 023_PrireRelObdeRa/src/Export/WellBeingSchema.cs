/*
 * Turns one child's well-being questionnaire into one export record, either as a line of
 * separator-ended text fields or as a CsvRowData with named columns. Both forms write the visit
 * date, the child's CPR, a code for who filled in the form, then five question scores and their
 * sum. Every field has a fallback, so a null questionnaire, child or parent type still writes
 * every field and keeps the columns aligned.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using System.Reflection;
using System.Text;
using log4net;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;

namespace PrireRel.ObdeRa.Export
{
	public class WellBeingSchema: ExportSchema
	{
		/// <summary>
		/// Logger for the declaring type, used only for debug traces between steps.
		/// </summary>
		private ILog log;
		public WellBeingSchema()
		{
			log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );
		}
		
		#region Properties
		
		public static string SchemaVersion { get { return "1"; } }
		public static string SchemaTitel { get { return "WHOskema"; } }
		public static string ObdeRaId { get { return "4"; } }

		#endregion
		
		#region txt
		
		/// <summary>
		/// genDato, genBarnCPR and genUdfyldtAf each end their field with the separator, so the
		/// pieces join without extra delimiters.
		/// </summary>
		public string genSchemaLine( ChildObject c, ParentObject parent, string parentType, WellBeingJournalSchemaDataObject ws )
		{
			StringBuilder sb = new StringBuilder("");
			sb.Append(this.genDato(ws));
				log.Debug("genDato - done");
			sb.Append(this.genBarnCPR(c));
				log.Debug("genBarnCPR - done");
			sb.Append(this.genUdfyldtAf(parentType));
				log.Debug("genUdfyldtAf - done");
			sb.Append(this.genScore(ws));
			return sb.ToString();
		}	
		#endregion

		#region csv

		/// <summary>
		/// The CPR column is filled inline and is empty when the child or its CPR is null.
		/// </summary>
		public CsvRowData genSchemaCsv( ChildObject c, string parentType, WellBeingJournalSchemaDataObject ws )
		{
			CsvRowData res = new CsvRowData();
			res.AddMultiple(this.genDatoCsv(ws));
			    log.Debug("genDato - done");
			res.AddValue("CPR", c?.Cpr ?? String.Empty);
			    log.Debug("genBarnCPR - done");
			res.AddMultiple(this.genUdfyldtAfCsv(parentType));
			    log.Debug("genUdfyldtAf - done");
			res.AddMultiple(this.genScoreCsv(ws));
			return res;
		}
		#endregion
		
		#region GenBarnCPR
		public string  genBarnCPR(ChildObject c)
		{
			string tekst = "";
			if(c != null)
			{
				tekst += this.handleString(c.Cpr,"");
			}
			tekst += separator;
			return tekst;
		}
		#endregion

		#region GenDato
		/// <summary>
		/// Writes day, month and four-digit year as eight digits with no separators; a null
		/// questionnaire leaves the field empty but still writes the separator.
		/// </summary>
		public string  genDato(WellBeingJournalSchemaDataObject ws)
		{
			string tekst = "";
			if(ws != null)
			{
				tekst = ws.Visitationsdato.ToString("ddMMyyyy");
			}
			tekst += separator;
			return tekst;
		}

		public CsvRowData  genDatoCsv(WellBeingJournalSchemaDataObject ws)
		{
			CsvRowData res = new CsvRowData();
			res.AddValue("Dato", ws == null ? String.Empty : ws.Visitationsdato.ToString("ddMMyyyy"));
			return res;
		}
		#endregion
		
		#region gen Udfyldt af
		/// <summary>
		/// Mother gives 1, Father 2, CustodyMother 3 and CustodyFather 4; anything else, including
		/// null or another letter case such as "mother", stays 9.
		/// </summary>
		public string genUdfyldtAf( string pt )
		{
			string tekst = "9";
			if(pt != null)
			{
				switch(pt)
				{
					case "Mother":
						tekst="1";
						break;
					case "Father":
						tekst="2";
						break;
					case "CustodyMother":
						tekst="3";
						break;
					case "CustodyFather":
						tekst="4";
						break;
				}
			}
			tekst += separator;
			return tekst;
		}

		/// <summary>
		/// This method has its own copy of the mapping in genUdfyldtAf, so a code change must be
		/// made in both to keep text and CSV output equal.
		/// </summary>
		public CsvRowData genUdfyldtAfCsv(string pt)
		{
			CsvRowData res = new CsvRowData();
			string tekst = "9";
			if(pt != null)
			{
				switch(pt)
				{
					case "Mother":
						tekst="1";
						break;
					case "Father":
						tekst="2";
						break;
					case "CustodyMother":
						tekst="3";
						break;
					case "CustodyFather":
						tekst="4";
						break;
				}
			}
			res.AddValue("Udfyldt Af", tekst);
			return res;
		}
		#endregion
		
		#region GenScore
		/// <summary>
		/// The questions fall back to 9 and the sum to 99; a null questionnaire writes those six
		/// fallback values, each followed by the separator.
		/// </summary>
		public string  genScore(WellBeingJournalSchemaDataObject ws)
		{
			StringBuilder sb = new StringBuilder("");
			if(ws != null)
			{
				sb.Append(handleIntNullableValueProper(ws.GetScoreForQuestion(1), "9"));
				sb.Append(handleIntNullableValueProper(ws.GetScoreForQuestion(2), "9"));
				sb.Append(handleIntNullableValueProper(ws.GetScoreForQuestion(3), "9"));
				sb.Append(handleIntNullableValueProper(ws.GetScoreForQuestion(4), "9"));
				sb.Append(handleIntNullableValueProper(ws.GetScoreForQuestion(5), "9"));
				sb.Append(handleIntNullableValueProper(ws.WHOFiveSummarizeScore, "99"));
			}
			else
			{		
				sb.Append("9" + separator +
							"9" + separator +
							"9" + separator +
							"9" + separator +
							"9" + separator +
							"99" + separator);
			}
			return sb.ToString();
		}

		/// <summary>
		/// When the questionnaire is null, the null-conditional reads pass null to the helper
		/// together with the 9 and 99 fallbacks.
		/// </summary>
		public CsvRowData genScoreCsv(WellBeingJournalSchemaDataObject ws)
		{
			CsvRowData res = new CsvRowData();
			res.AddValue("Question 1", handleIntNullableValueProper(ws?.GetScoreForQuestion(1), "9"));
			res.AddValue("Question 2", handleIntNullableValueProper(ws?.GetScoreForQuestion(2), "9"));
			res.AddValue("Question 3", handleIntNullableValueProper(ws?.GetScoreForQuestion(3), "9"));
			res.AddValue("Question 4", handleIntNullableValueProper(ws?.GetScoreForQuestion(4), "9"));
			res.AddValue("Question 5", handleIntNullableValueProper(ws?.GetScoreForQuestion(5), "9"));
			res.AddValue("Sum", handleIntNullableValueProper(ws?.WHOFiveSummarizeScore, "99"));
			return res;
		}
		#endregion
	}
}
