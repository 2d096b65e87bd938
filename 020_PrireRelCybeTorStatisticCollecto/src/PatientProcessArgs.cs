/*
 * Pairs an integer id with a month, so both travel as one argument object.
 */
using System;

namespace PrireRel.CybeTor.StatisticCollector
{
internal class PatientProcessArgs
{
    public int Id { get; set; }
    public DateTime Month { get; set; }

    public PatientProcessArgs(int id, DateTime month)
	{
      Month = month;
      Id = id;
	}
}
}
