// Stand-in for POS for .NET (Microsoft.PointOfService): the device explorer, device descriptions
// and the scanner that 024's POSForNet/ScannerUIP and 031's FormFront/POSForNetOld use.
using System.Collections;

namespace Microsoft.PointOfService
{
    /// <summary>
    /// Knows one device: a barcode scanner that can be opened, claimed and enabled, and that never
    /// delivers a scan.
    /// </summary>
    public class PosExplorer
    {
        private readonly DeviceCollection devices = new DeviceCollection();

        public PosExplorer()
        {
            devices.Add(new DeviceInfo(DeviceType.Scanner, "standin:scanner"));
        }

        public DeviceCollection GetDevices()
        {
            return devices;
        }

        public DeviceCollection GetDevices(string type)
        {
            DeviceCollection ofType = new DeviceCollection();
            foreach (DeviceInfo device in devices)
                if (device.Type == type)
                    ofType.Add(device);
            return ofType;
        }

        public PosCommon CreateInstance(DeviceInfo device)
        {
            return new StandInScanner(device);
        }
    }

    public class DeviceCollection : ReadOnlyCollectionBase
    {
        internal void Add(DeviceInfo device)
        {
            InnerList.Add(device);
        }
    }

    public class DeviceInfo
    {
        internal DeviceInfo(string type, string hardwarePath)
        {
            Type = type;
            HardwarePath = hardwarePath;
        }

        public string Type { get; private set; }

        public string HardwarePath { get; private set; }

        /// <summary>
        /// True when the device instance was created from this description.
        /// </summary>
        public bool IsDeviceInfoOf(PosCommon device)
        {
            StandInScanner scanner = device as StandInScanner;
            return scanner != null && scanner.Info == this;
        }
    }

    public static class DeviceType
    {
        public const string Scanner = "Scanner";
    }

    public enum ControlState
    {
        Closed,
        Idle
    }
}
