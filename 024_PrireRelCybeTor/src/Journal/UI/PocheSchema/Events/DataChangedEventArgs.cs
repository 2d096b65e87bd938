using System;
using System.Windows.Forms;

using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
   public  class DataChangedEventArgs : EventArgs
    {
       /// <summary>
       /// Both properties stay null until the caller sets them.
       /// </summary>
       object _NewData;
       ILayer _layer;

       // Constructor ------------------------------------------------------
       public DataChangedEventArgs()
       {
       }
             
       // NewData
       // New Data for our new friend.
       public object NewData
       {
           // The payload is untyped, so the receiver must cast it to whatever type the sender
           // supplies.
           get { return _NewData; }
           set { _NewData = value; }
       }
             
       // Layer
       // Returns the destination layer/object that is effected by the event
       public ILayer Layer
       {
           get
           {
               return _layer;
           }
           set
           {
               _layer = value;
           }
       }
    }
}
