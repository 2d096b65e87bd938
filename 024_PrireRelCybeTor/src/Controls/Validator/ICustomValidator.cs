/*
 * Validates through IsValid, which can hand back a message by ref, and raises ValidStateChanged.
 */
using System;

namespace PrireRel.CybeTor.Controls.Validator
{
	public interface ICustomValidator
	{
		event EventHandler ValidStateChanged;

		bool IsValid(ref string message);
	}
}
