/*
 * A validation hook: IsValid can set a message through ref, and ValidStateChanged signals changes.
 */
namespace PrireRel.Controls
{
    using System;

    public interface ICustomValidator
    {
        event System.EventHandler ValidStateChanged;

        bool IsValid(ref string message);
    }
}
