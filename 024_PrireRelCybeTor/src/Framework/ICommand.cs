/*
 * Describes a clickable command through control-like members. PerformClick and Focus act on it,
 * while Enabled, Visible, the tab, text and name properties hold its state. Changed events cover
 * enabled, text, tab index, tab stop, validation, visibility and command state.
 */
using System;

using ContentAlignment = System.Drawing.ContentAlignment;

namespace PrireRel.CybeTor.Framework
{
	public interface ICommand
	{
		event EventHandler Click;
		event EventHandler EnabledChanged;
		event EventHandler TextChanged;
		event EventHandler TabIndexChanged;
		event EventHandler TabStopChanged;
		event EventHandler CausesValidationChanged;
		event EventHandler VisibleChanged;
		event EventHandler StateChanged;

		void PerformClick();

		void Focus();

		bool Enabled
		{
			get;
			set;
		}

		bool Visible
		{
			get;
			set;
		}

		bool TabStop
		{
			get;
			set;
		}

		bool CausesValidation
		{
			get;
			set;
		}

		int TabIndex
		{
			get;
			set;
		}

		string Text
		{
			get;
			set;
		}

		string Name
		{
			get;
			set;
		}

		/// <summary>
		/// Tag is a string here, not the object-typed Tag of Windows Forms controls.
		/// </summary>
		string Tag
		{
			get;
			set;
		}

		ContentAlignment MenuButtonHAlignment
		{
			get;
			set;
		}

		enumCommandState CommandState
		{
			get;
			set;
		}
	}
}
