/*
 * Collects one patient's statistic results, grouped by statistic name, and passes them on to an
 * output document. Both Add overloads funnel into the list version. It merges items that share a
 * Behandler by adding up their Counter values. ToOutput then stamps every item with the patient's
 * preferred clinic, or 0 when there is none, and hands each named list to IOutputDocument.Add.
 */
using System.Collections.Generic;
using System.Reflection;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.StatisticCollector
{
internal class PatientJournalResult
{
    private static log4net.ILog log =
        (log4net.LogManager.GetLogger
         (MethodBase.GetCurrentMethod().DeclaringType));

    /// <summary>
    /// Statistic name to its result items; merging in Add keeps one entry per Behandler in each
    /// list.
    /// </summary>
    private Dictionary<string, List<StatResultItem>> output;
    private PatientObject patient;

    public PatientJournalResult(PatientObject patient)
	{
      this.patient = patient;
      output = new Dictionary<string, List<StatResultItem>>();
	}

    public void ToOutput(IOutputDocument outputDocument)
    {
      if (log.IsDebugEnabled)
      {
        log.DebugFormat("-------Patient {0} (klinik {1})---------",
                        patient.Cpr,
                        (patient.PreferredDentalClinicid ?? 0));
      }

      foreach(string key in output.Keys)
        {
          if (log.IsDebugEnabled)
          {
            log.DebugFormat("   Navn : " + key);
          }

          foreach (StatResultItem item in output[key])
            {
              // The clinic is stamped here at output time, so it applies to items from every
              // earlier Add call.
              item.Clinic = patient.PreferredDentalClinicid ?? 0;

              if (log.IsDebugEnabled)
              {
                log.DebugFormat("           Behandler {0} med værdi {1} ",
                                item.Behandler,
                                item.Counter);
              }
            }

          outputDocument.Add(key, output[key]);
        }
    }

    public void Add(string name, StatResultItem result)
    {
      if (result == null)
          {
            return;
          }

      // A single item is wrapped in a list so that the merging is done only in the list overload.
      List<StatResultItem> resultList = new List<StatResultItem>();
      resultList.Add(result);
      Add(name, resultList);
    }

    public void Add(string name, List<StatResultItem> resultList)
    {
      if (resultList == null)
      {
          return;
      }

      // An empty list returns before a key is created, so no name is ever stored with an empty
      // list.
      if (resultList.Count == 0)
      {
        return;
      }

      if (!output.ContainsKey(name))
      {
        output.Add(name, new List<StatResultItem>());
      }

      List<StatResultItem> list = output[name];

      foreach (StatResultItem item in resultList)
        {
          bool found = false;
          // For example, a stored list {A:2} plus an incoming {A:3, B:1} becomes {A:5, B:1}.
          foreach (StatResultItem existitem in list)
            {
              if (existitem.Behandler == item.Behandler)
                {
                  existitem.Counter += item.Counter;
                  found = true;
                }
            }
          if (!found)
            {
              // The incoming item object itself is stored, so later merges change its Counter in
              // place.
              list.Add(item);
            }
        }
    }
}
}
