/*
 * Declares three event handler delegate types for bulk, live and execute sync, each taking a
 * sender and its own matching event-args type.
 */
using System.Diagnostics;
using System.Timers;
using Microsoft.Win32;
using MetaView = PrireRel.ObdeRa.Administration;
using MetaDL = PrireRel.ObdeRa.Activity.DL;

namespace PrireRel.ObdeRa.Activity.DL.OutlookSync
{
    public delegate void OutlookBulkSyncEventHandler(object sender, OutlookBulkSyncEventArgs e);
    public delegate void OutlookLiveSyncEventHandler(object sender, OutlookLiveSyncEventArgs e);
    public delegate void OutlookExecuteSyncEventHandler(object sender, OutlookExecuteSyncEventArgs e);
}
