// Stand-in for POS for .NET (Microsoft.PointOfService): the device base class and the scanner.
using System;

namespace Microsoft.PointOfService
{
    public abstract class PosCommon
    {
        public abstract ControlState State { get; }
        public abstract bool Claimed { get; }
        public abstract bool DeviceEnabled { get; set; }

        public abstract void Open();
        public abstract void Close();
        public abstract void Claim(int timeout);
        public abstract void Release();
        public abstract string RetrieveStatistics(string[] statistics);

        public event StatusUpdateEventHandler StatusUpdateEvent;
        public event DirectIOEventHandler DirectIOEvent;
    }

    public abstract class Scanner : PosCommon
    {
        public abstract bool DataEventEnabled { get; set; }
        public abstract bool DecodeData { get; set; }
        public abstract byte[] ScanDataLabel { get; }

        public event DataEventHandler DataEvent;
        public event DeviceErrorEventHandler ErrorEvent;
    }

    /// <summary>
    /// Keeps the open, claim and enable state the callers set. No label is ever read, so DataEvent
    /// never fires and ScanDataLabel stays empty.
    /// </summary>
    internal class StandInScanner : Scanner
    {
        private ControlState state = ControlState.Closed;
        private bool claimed;

        internal StandInScanner(DeviceInfo info)
        {
            Info = info;
        }

        internal DeviceInfo Info { get; private set; }

        public override ControlState State
        {
            get { return state; }
        }

        public override bool Claimed
        {
            get { return claimed; }
        }

        /// <summary>
        /// Accepts any value here. POS for .NET refuses to enable a device that is not claimed.
        /// </summary>
        public override bool DeviceEnabled { get; set; }
        public override bool DataEventEnabled { get; set; }
        public override bool DecodeData { get; set; }

        public override byte[] ScanDataLabel
        {
            get { return new byte[0]; }
        }

        public override void Open()
        {
            state = ControlState.Idle;
        }

        public override void Close()
        {
            claimed = false;
            DeviceEnabled = false;
            state = ControlState.Closed;
        }

        public override void Claim(int timeout)
        {
            // Claims whatever the state and ignores the timeout. POS for .NET throws a
            // PosControlException when claiming a device that is not open.
            claimed = true;
        }

        public override void Release()
        {
            claimed = false;
            DeviceEnabled = false;
        }

        /// <summary>
        /// The stand-in keeps no statistics, which the caller reports as none defined.
        /// </summary>
        public override string RetrieveStatistics(string[] statistics)
        {
            return string.Empty;
        }
    }

    public class PosException : Exception
    {
        public PosException(string message) : base(message)
        {
        }
    }

    public class PosControlException : PosException
    {
        public PosControlException(string message) : base(message)
        {
        }
    }

    public class DataEventArgs : EventArgs
    {
    }

    public class StatusUpdateEventArgs : EventArgs
    {
    }

    public class DirectIOEventArgs : EventArgs
    {
    }

    public class DeviceErrorEventArgs : EventArgs
    {
    }

    public class OutputCompleteEventArgs : EventArgs
    {
    }

    public delegate void DataEventHandler(object sender, DataEventArgs e);
    public delegate void StatusUpdateEventHandler(object sender, StatusUpdateEventArgs e);
    public delegate void DirectIOEventHandler(object sender, DirectIOEventArgs e);
    public delegate void DeviceErrorEventHandler(object sender, DeviceErrorEventArgs e);
    public delegate void OutputCompleteEventHandler(object sender, OutputCompleteEventArgs e);
}
