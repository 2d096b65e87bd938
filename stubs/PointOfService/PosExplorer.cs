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
            devices.Add(new DeviceInfo("standin:scanner"));
        }

        public DeviceCollection GetDevices()
        {
            return devices;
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
        internal DeviceInfo(string hardwarePath)
        {
            HardwarePath = hardwarePath;
        }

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

    public enum ControlState
    {
        Closed,
        Idle
    }
}
