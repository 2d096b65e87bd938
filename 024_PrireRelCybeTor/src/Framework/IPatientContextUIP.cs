/*
 * Extends IUserContextUIP and IBlankContextUIP with a settable IPatient and eight get-only
 * ICommand menu items, from MenuItemAdminStamkort to MenuItemHelbredsskema.
 */
using PrireRel.Interfaces;

namespace PrireRel.CybeTor.Framework
{
	public interface IPatientContextUIP : IUserContextUIP, IBlankContextUIP
	{
		/// <summary>
		/// Typed as the IPatient interface from PrireRel.Interfaces, not as the PatientObject
		/// class.
		/// </summary>
		IPatient PatientObject
		{
			get;
			set;
		}

		ICommand MenuItemAdminStamkort
		{
			get;
		}

		ICommand MenuItemKliniskStamkort
		{
			get;
		}

		ICommand MenuItemSpecialJournal
		{
			get;
		}

		ICommand MenuItemCave
		{
			get;
		}

		ICommand MenuItemBesked
		{
			get;
		}

		ICommand MenuItemGenerelAnamnese
		{
			get;
		}

		ICommand MenuItemVisitation
		{
			get;
		}

		ICommand MenuItemHelbredsskema
		{
			get;
		}
	}
}
