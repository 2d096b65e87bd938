/*
 * Lets a schema UIP validate itself, and load or save its data for an intervention.
 */
using System;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM
{
	public interface IDynamicSchemaUIP
	{
		bool DynamicIsValid();
		void DynamicDataLoad(InterventionItem ii, ResultItem ri, String state);
		string DynamicDataSave(InterventionItem ii);
	}
}
