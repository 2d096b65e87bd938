/*
 * Declares a named, prioritized filter that decides for each JournalBaseItem whether it is
 * included. It can hold child filters and raises Update, with SuspendUpdate, ResumeUpdate and
 * IsSuspended for pausing that event.
 */
using System;
using System.Collections.Generic;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM
{
	public interface IJournalItemFilter
	{
		String Name { get; set; }

		Int32 Priority { get; set; }

		List<IJournalItemFilter> ChildFilters { get; }

		Boolean IsSuspended { get; }

		Boolean IsIncluded(JournalBaseItem jbm);

		event EventHandler Update;

		void SuspendUpdate();

		void ResumeUpdate();

		void Invalidate();

		IJournalItemFilter Add(IJournalItemFilter fil);

		IJournalItemFilter AddRange(IJournalItemFilter[] arrFil);

		IJournalItemFilter Remove(IJournalItemFilter fil);

		IJournalItemFilter Remove(String name);
	}
}
