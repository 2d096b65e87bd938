/*
 * Carries the outcome of an address import to event handlers as either an exception or an import
 * status object. Each constructor sets at most one of them and leaves the other null.
 */
using System;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
    public class MedComAddressImportEventArgs : EventArgs
    {
        private Exception exception;
        private MedcomAddressImportStatusDataObject result;

        public Exception Exception => this.exception;

        public MedcomAddressImportStatusDataObject Result => this.result;

        public MedComAddressImportEventArgs()
        {
            this.exception = null;
            this.result = null;
        }

        public MedComAddressImportEventArgs(Exception exception)
        {
            this.exception = exception;
        }

        public MedComAddressImportEventArgs(MedcomAddressImportStatusDataObject result)
        {
            this.exception = null;
            this.result = result;
        }
    }
}
