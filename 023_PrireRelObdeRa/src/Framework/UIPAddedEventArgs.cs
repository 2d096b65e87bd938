using System;

namespace PrireRel.ObdeRa.Framework
{
    //Alert for when a UIP has been started
    public class UIPAddedEventArgs : EventArgs
    {
        /// <summary>
        /// Private, so handlers cannot read the started UIP through these args.
        /// </summary>
        private BaseUIP UIP { get; set; }

        public UIPAddedEventArgs(BaseUIP uip)
        {
            this.UIP = uip;
        }
    }
}
