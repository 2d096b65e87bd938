/*
 * Wraps a JournalInterventionResultObject and keeps typed values in its tree of RInfo elements,
 * where each value is addressed by a slash-separated path. Subclasses turn a typed property into a
 * path and a string. They call setSingleValue to write the value and getSingleValue to read it.
 * Both methods walk the same tree, matching one path segment at a time against each element's
 * Meaning.
 */
using System;
using System.Collections.Generic;
namespace PrireRel.Journal.ArcheTypes
{
	public class ArcheTypeResult
	{
		/// <summary>
		/// All reads and writes go to this one result object. The string constructor creates a new
		/// object, and the other constructor wraps the caller's object by reference.
		/// </summary>
		protected JournalInterventionResultObject Jiro;

		public ArcheTypeResult(string KlassId)
		{
			Jiro = new JournalInterventionResultObject();
			Jiro.ResultType = KlassId;
		}

		public ArcheTypeResult(JournalInterventionResultObject _jiro)
		{
			Jiro = _jiro;
		}

		public JournalInterventionResultObject Result
		{
			get { return Jiro; }
		}

		/// <summary>
		/// Reuses a child whose Meaning matches each segment, taking the last match if several do,
		/// and appends a new container otherwise. For RINFO_FINDING + "/" + ResultType on an empty
		/// tree, this gives one container holding one leaf. The final element becomes a leaf
		/// holding value, which replaces any earlier value.
		/// </summary>
		protected void setSingleValue(string path, string value)
		{ //path = TMTAT01%2FFINDING_12345 (LORVAFEN)
			string sep = @"/";
			string[] tokens = path.Split(sep.ToCharArray());

			if (Jiro.RinfoElements == null)
			{
				Jiro.RinfoElements = new List<JournalRInfoElementObject>();
			}
			List<JournalRInfoElementObject> ELS = Jiro.RinfoElements;
			JournalRInfoElementObject ELE = null;
			foreach (string token in tokens)
			{
				// NOTE: it is uncertain whether the LEDS is ordered or not, and we therefore act
				// as it wasn't.
				bool found = false;
				foreach (JournalRInfoElementObject e in ELS)
				{
					if (e.Meaning == token)
					{ // FINDING_12345
						ELE = e;
						found = true;
						ELS = ELE.RinfoElements;
					}
				}
				if (!found)
				{ // start a new container
					ELE = new JournalRInfoElementObject();
					ELE.Meaning = token;
					ELE.IsContainer = true;
					ELS.Add(ELE);
					ELE.RinfoElements = new List<JournalRInfoElementObject>();
				}
				ELS = ELE.RinfoElements;  // and make room for new elements
			}
			ELE.IsContainer = false;
			ELE.Value = value;
		}

		/// <summary>
		/// Creates nothing. If a segment above the last level is not found, the next segment finds
		/// no list and throws "Path not right". If only the last segment is not found, the method
		/// returns null. A found element with a null Value gets "" in place before it is returned.
		/// </summary>
		protected JournalRInfoElementObject getSingleValue(string path)
		{
			string sep = @"/";
			string[] tokens = path.Split(sep.ToCharArray());
			List<JournalRInfoElementObject> ELS = Jiro.RinfoElements;
			List<JournalRInfoElementObject> NELS = null;
			JournalRInfoElementObject ELE = null;
			foreach (string token in tokens)
			{
				if(ELS == null) {
					throw new Exception("Path not right");
				}
				NELS = null;
				ELE = null;
				foreach (JournalRInfoElementObject e in ELS)
				{ // FINDING_12345
					if (e.Meaning == token)
					{ // FINDING_12345
						ELE = e;
						NELS = e.RinfoElements;
					}
				}
				ELS = NELS;
			}
			if (ELE != null)
				if (ELE.Value == null)
					ELE.Value = "";
			return ELE;
		}
	}
}
