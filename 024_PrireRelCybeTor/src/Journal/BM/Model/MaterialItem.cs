/*
 * Represents a journal item for a material with an optional measure, a unit code and a collection
 * of interventions. Each intervention added to that collection gets this item in its Materials
 * list, so the link runs both ways. DrugUnitName resolves the unit code to a symbol term through
 * the data manager on first read and caches it until DrugUnit is set again.
 */
using System.Reflection;

using log4net;
namespace PrireRel.CybeTor.Journal.BM.Model
{
  using log4net;

	using PrireRel.Journal;

	/// <summary>
	/// Summary description for MaterialItem.
	/// </summary>
	public class MaterialItem : JournalBaseItem
	{
    /// <summary>
    /// Logger
    /// </summary>
    private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

    private double? drugMeasure;
    private string drugUnit;

    private InterventionCollection interventions;
		internal MaterialItem() : base()
		{
			interventions= new InterventionCollection(this);
      // Subscribing here means every intervention added through the collection gets the back-link.
      interventions.ItemAdded +=new InterventionAdded(interventions_ItemAdded);
      drugMeasure=null;
      drugUnit = null;
		}

    public InterventionCollection Interventions
    {
      get
      {
        return interventions;
      }
    }

    /// <summary>
    /// Casts the base Status, which throws InvalidCastException if it holds another status type.
    /// </summary>
    new public MaterialStatusItem Status
    {
      get
      {
        return (MaterialStatusItem) base.Status;
      }
    }

    private void interventions_ItemAdded(JournalBaseItem sender, InterventionItem intervention)
    {
      if(sender != this)
      {
        log.Error("Wrongfully delivered event");
        return;
      }
      // The Contains check keeps this item from being listed twice on the same intervention.
      if(!intervention.Materials.Contains(this))
        intervention.Materials.Add(this);
    }

    public string DrugUnit
    {
      get
      {
        return drugUnit;
      }
      set
      {
        drugUnit = value;
        lock(this)
        {
          // Clearing the cached symbol makes the next DrugUnitName read look up the new unit.
          drugUnitSymbol=null;
        }
      }
    }


    JournalSymbolObject drugUnitSymbol = null;
    /// <summary>
    /// Returns "" when no unit is set or the symbol is not found, and "?" when the data manager is
    /// missing. Failed lookups are not cached, so every read retries them.
    /// </summary>
    public string DrugUnitName
    {
      get
      {

        if(DrugUnit != null)
        {
          if(drugUnitSymbol == null)
          {
            if(PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager == null)
            {
              log.Fatal("journalEntryManager is NULL");
              return "?";
            }
            drugUnitSymbol =  PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.Symbols[this.DrugUnit];
            if(drugUnitSymbol == null)
            {
              log.Warn("Unable to find symbol for drugunit "+DrugUnit);
              return "";
            }
          }
          return drugUnitSymbol.Term;
        }
        else
          return "";
      }
    }

    public double? DrugMeasure
    {
      get
      {
        return drugMeasure;
      }
      set
      {
        drugMeasure = value;
      }
    }
    public override string ToString()
    {
      // Reading DrugUnitName here may trigger the symbol lookup and cache its result.
      string s = base.ToString();
      s+= " Measure : "+DrugMeasure+" Unit "+DrugUnitName+" ( "+DrugUnit+")";
      return s;

    }

    
	}
}
