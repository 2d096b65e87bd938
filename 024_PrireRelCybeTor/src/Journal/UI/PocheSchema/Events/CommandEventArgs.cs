/*
 * Carries one command string in a public field that the constructor sets.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public class CommandEventArgs : EventArgs
    {
        public string command;

        public CommandEventArgs(string cmd)
        {
            command = cmd;
        }
    }
}
