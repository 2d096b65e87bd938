/*
 * Extends the patient context with close and approve commands, the InterventionItem
 * SchemaContainer, and a settable CurrentResultItem. It also adds read-only approval, title, SKS
 * code, info text, date and hide flags. Two events report approval status and current result item
 * changes.
 */
using System;

using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// Listing IUserContextUIP and IBlankContextUIP again has no effect, since IPatientContextUIP
	/// already brings them in.
	/// </summary>
	public interface IPatientJournalContextUIP : IPatientContextUIP, IUserContextUIP, IBlankContextUIP
	{
		event EventHandler ApproveSatusChanged;
		event EventHandler CurrentResultItemChanged;

		ICommand MenuItemClose
		{
			get;
		}

		ICommand MenuItemApprove
		{
			get;
		}

		InterventionItem SchemaContainer
		{
			get;
		}

		ResultItem CurrentResultItem
		{
			get;
			set;
		}

		string SchemaSKSCode
		{
			get;
		}

		bool IsApproved
		{
			get;
		}

		string PageTitle
		{
			get;
		}

		string InfoComments
		{
			get;
		}

		string InfoBehandler
		{
			get;
		}

		string InfoApprovedBy
		{
			get;
		}

		DateTime InfoCorrectedDate
		{
			get;
		}

		DateTime InfoApprovedDate
		{
			get;
		}

		bool HideJournalVersionInfo
		{
			get;
		}

		bool HideApprovedInfoFooter
		{
			get;
		}
	}
}
