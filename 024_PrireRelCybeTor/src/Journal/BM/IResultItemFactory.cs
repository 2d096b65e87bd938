/*
 * Creates a ResultItem from an SKS code string.
 */
using System;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM
{
	public interface IResultItemFactory
	{
		ResultItem createResultItem(String SKSCode);
	}
}
