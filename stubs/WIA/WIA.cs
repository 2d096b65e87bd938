// Stand-in for the Windows Image Acquisition (WIA) COM library, as 031 uses it (scanner settings, scanning to the document store):
// a machine with no scanner attached. The device list is empty and the device dialog fails the way
// WIA does when no device is present.
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace WIA
{
    public enum WiaDeviceType
    {
        UnspecifiedDeviceType = 0,
        ScannerDeviceType = 1,
        CameraDeviceType = 2,
        VideoDeviceType = 3
    }

    public class Property
    {
        public Property(object value)
        {
            Value = value;
        }

        public object Value { get; private set; }
    }

    public class Properties
    {
        private readonly Dictionary<string, Property> items = new Dictionary<string, Property>();

        public Property this[object name]
        {
            get { return items[name.ToString()]; }
        }

        internal void Add(string name, object value)
        {
            items[name] = new Property(value);
        }
    }

    public class DeviceInfo
    {
        public DeviceInfo(string deviceId, string name)
        {
            DeviceID = deviceId;
            Properties = new Properties();
            Properties.Add("Name", name);
        }

        public string DeviceID { get; private set; }

        public Properties Properties { get; private set; }
    }

    public class Device
    {
        public Device(string deviceId)
        {
            DeviceID = deviceId;
        }

        public string DeviceID { get; private set; }
    }

    public class DeviceManager
    {
        /// <summary>The attached devices: none on this machine.</summary>
        public IEnumerable DeviceInfos
        {
            get { return new List<DeviceInfo>(); }
        }
    }

    public class ImageFile
    {
        private readonly byte[] data;

        public ImageFile(byte[] data)
        {
            this.data = data;
        }

        public void SaveFile(string Filename)
        {
            System.IO.File.WriteAllBytes(Filename, data);
        }
    }

    public class CommonDialogClass
    {
        /// <summary>WIA's error code for "no device of the requested type is attached".</summary>
        public const int WIA_S_NO_DEVICE_AVAILABLE = unchecked((int)0x80210015);

        /// <summary>
        /// With no device attached, WIA fails with WIA_S_NO_DEVICE_AVAILABLE.
        /// </summary>
        public Device ShowSelectDevice(WiaDeviceType DeviceType = WiaDeviceType.UnspecifiedDeviceType, bool AlwaysSelectDevice = false, bool CancelError = false)
        {
            throw new COMException("No WIA device of the requested type is attached.", WIA_S_NO_DEVICE_AVAILABLE);
        }

        /// <summary>
        /// With no device attached, WIA fails with WIA_S_NO_DEVICE_AVAILABLE.
        /// </summary>
        public ImageFile ShowAcquireImage(WiaDeviceType DeviceType = WiaDeviceType.UnspecifiedDeviceType)
        {
            throw new COMException("No WIA device of the requested type is attached.", WIA_S_NO_DEVICE_AVAILABLE);
        }
    }
}
