using System;
using Microsoft.PointOfService;
using System.Xml;
using System.Reflection;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Framework 
{
    /// <summary>
    /// POS For .NET event handling sample. This sample shows how to receive POS For .NET events. It
    /// should be noted that the management of events is pretty complex in the current state of the implementation. 
    /// The reason for this is that the framework is plugged in into an event-driven WinForms application,
    /// where the event queue must to be managed in a customized way.
    /// </summary>
    public class POSForNet
    {
        #region Class logging.

        /// <summary>
        /// One logger for the class, named after its declaring type.
        /// </summary>
        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion Clas logging.

        #region Device container.
        /// <summary>
        /// This class holds the device controls for the selected scanner. 
        /// </summary>
        public class PosDevice
        {
            /// <summary>
            /// Pairs a device description with the instance created from it. PosCommon is null
            /// until ActivateScanner assigns it.
            /// </summary>
            public PosDevice(DeviceInfo deviceInfo) 
            { 
                this.DeviceInfo = deviceInfo; 
            }
            public DeviceInfo DeviceInfo { get; set; }
            public PosCommon PosCommon { get; set; }
        }
        #endregion

        #region Member variables
        /// <summary>
        /// PosExplorer object.
        /// </summary>
        Microsoft.PointOfService.PosExplorer posexplorer;

        /// <summary>
        /// a POS object
        /// </summary>
        PosDevice activeScanner = null;

        /// <summary>
        /// True only after a successful ActivateScanner, until the next deactivation or failed
        /// activation. ReleaseDevice leaves it unchanged.
        /// </summary>
        private bool isOpen;
        #endregion Member variables

        #region Constructor
        /// <summary>
        /// Acts as a constructor for the class. 
        /// </summary>
        /// <param name="explorer"></param>
        public POSForNet(Microsoft.PointOfService.PosExplorer explorer)
        {
            if (this.activeScanner != null)
            {
                this.DeactivateScanner();
            }
            this.posexplorer = explorer;
            // Only the first scanner with a non-empty HardwarePath is activated. If none has one,
            // ActiveScanner stays null and IsOpen stays false.
            foreach (DeviceInfo di in posexplorer.GetDevices(DeviceType.Scanner))
            {
                if (!string.IsNullOrEmpty(di.HardwarePath))
                {
                    this.ActivateScanner(di);
                    break;
                }
            }

        }
        #endregion  Constructor

        #region ActiveScanner setter and getter.
        /// <summary>
        /// This function is a getter for the Active scanner. 
        /// </summary>
        public PosDevice ActiveScanner
        {
            get
            {
                return this.activeScanner;
            }
        }
        #endregion ActiveScanner setter and getter.

        #region scanner activation deactivation functions.
        /// <summary>
        /// This function is used to get the scanner activated.
        /// </summary>
        /// <param name="di"></param>
        private void ActivateScanner(DeviceInfo di)
        {
            // Any previous device is released and closed before a new one is created.
            if (this.activeScanner != null)
            {
                DeactivateScanner();
            }
            try
            {
                // Instantiate the PosCommon Instance
                PosCommon pc = posexplorer.CreateInstance(di);
                this.activeScanner             = new PosDevice(di);
                this.activeScanner.PosCommon   = pc;


                if (this.activeScanner != null)
                {
                    // Open and enable the device
                    this.activeScanner.PosCommon.Open();

                    // A device already claimed is released before it is claimed again.
                    if (this.activeScanner.PosCommon.Claimed)
                        this.activeScanner.PosCommon.Release();

                    // Waits up to 1000 ms for exclusive access and throws PosException if access
                    // is not obtained.
                    this.activeScanner.PosCommon.Claim(1000);
                    this.activeScanner.PosCommon.DeviceEnabled = true;

                    // Attempt to set any optional events
                    // by using Reflection 
                    PropertyInfo piEvent;

                    // DataEventEnabled and DecodeData are not members of PosCommon. GetProperty
                    // returns null when the concrete device type lacks them, and then they are
                    // skipped.
                    piEvent = this.activeScanner.PosCommon.GetType().GetProperty("DataEventEnabled");
                    if (piEvent != null)
                    {
                        piEvent.SetValue(this.activeScanner.PosCommon, true, null);
                    }

                    // Enable Data Decoding
                    piEvent = this.activeScanner.PosCommon.GetType().GetProperty("DecodeData");
                    if (piEvent != null)
                    {
                        piEvent.SetValue(this.activeScanner.PosCommon, true, null);
                    }
                    // Set isOpen flag
                    this.isOpen = true;
                    // The only success exit. Every failure falls through to isOpen = false and the
                    // message box.
                    return;
                }
            }
            catch (PosException ex)
            {
                // After a POS error the half-opened device is released and closed, but
                // activeScanner itself is kept.
                this.isOpen = false;
                if (this.activeScanner != null)
                {
                    try
                    {
                        if (this.activeScanner.PosCommon.Claimed)
                            this.activeScanner.PosCommon.Release();
                        if (this.activeScanner.PosCommon.State != ControlState.Closed)
                            this.activeScanner.PosCommon.Close();
                    }
                    catch (PosException cleanupEx)
                    {
                        log.Error("PosForNET: " + cleanupEx.Message);
                    }
                }
                log.Error("PosForNET: " + ex.Message);  
            }
            catch (Exception ex)
            {
                // Other exceptions are only logged; the device is not released or closed here.
                log.Error("PosForNET: "+ex.Message);  
            }
            this.isOpen = false;

            // Shown on every failed activation, including one made from the constructor.
            MessageBox.Show("Scanneren er ikke tilgængelig");
        }
        /// <summary>
        /// This function is called to deactivate a scanner. 
        /// </summary>
        void DeactivateScanner()
        {
            // Does nothing when no scanner is active.
            if (this.activeScanner != null)
            {
                try
                {
                    this.activeScanner.PosCommon.Release();
                    this.activeScanner.PosCommon.Close();
                }
                catch (PosException ex)
                {
                    log.Error("PosForNET deactivate not succeeded. Exception message was: " + ex.Message);  
                }
                finally
                {
                    // Runs even when Release or Close throws, so the object always ends with no
                    // active scanner. Exceptions other than PosException still propagate after
                    // this block.
                    this.activeScanner = null;
                    this.isOpen = false;
                }
            }
        }

        #endregion scanner activation deactivation functions.

        #region POS Event Callbacks.
        /// <summary>
        /// This function is the call back for POSCOmmon device status updates. 
        /// </summary>
        /// <param name="source"></param>
        /// <param name="d"></param>
        public  static void co_OnStatusUpdateEvent(object source, StatusUpdateEventArgs d)
        {
        }
        /// <summary>
        /// This function is the call back for DirectIO events. 
        /// </summary>
        /// <param name="source"></param>
        /// <param name="d"></param>
        public static void co_OnDirectIOEvent(object source, DirectIOEventArgs d)
        {
        }
        /// <summary>
        /// POSCommon device Error Callback. 
        /// </summary>
        /// <param name="source"></param>
        /// <param name="d"></param>
        public static void co_OnErrorEvent(object source, DeviceErrorEventArgs d)
        {
        }
        /// <summary>
        /// Output device complete event callback.
        /// </summary>
        /// <param name="source"></param>
        /// <param name="d"></param>
        public static void co_OnOutputCompleteEvent(object source, OutputCompleteEventArgs d)
        {
        }
        /// <summary>
        /// data event call back.
        /// All scan requests perform at least a complete set of three actions:
        ///        
        ///        * Setting DataEventEnabled = True.
        ///        * Calling the Device class' ScanData() method to initiate the scan.
        ///        * Calling the POS application's OnDataEvent() function to handle the results of the scan.
        /// This is event handler is called at the end when a device event is detected.
        ///        
        /// </summary>
        /// <param name="source"></param>
        /// <param name="d"></param>
        private void co_OnDataEvent(object source, DataEventArgs d)
        {
            // The device disables the data event after each event is received,
            // so it is re-enabled here.
            PosCommon source1 = source as PosCommon;
            // Reflection is used because DataEventEnabled exists only on some device types. Any
            // exception from setting it is discarded.
            PropertyInfo piEvent = source1.GetType().GetProperty("DataEventEnabled");
            if (piEvent != null)
            {
                try
                {
                    piEvent.SetValue(source1, true, null);
                }
                catch
                {
                }
            }
        }
        #endregion POS Event Callbacks.

        #region Status getter

        /// <summary>
        /// This function is the status getter for the POS object. 
        /// </summary>
        public bool IsOpen
        {
            get 
            {
                return this.isOpen;
            }
        }
        #endregion

        #region POS Utility functions.
        /// <summary>
        /// This device is used to retrieve statistics from the POSDevice.
        /// the statistics are returned as XML.
        /// </summary>
        /// <param name="stats"></param>
        private void RetrieveStatistics(String[] stats)
        {
            // Any failure, including a null reply or malformed XML, ends in the message box below
            // instead of propagating.
            try
            {
                string ret = "";
                XmlDocument xDoc = new XmlDocument();
                string sRet = "";


                sRet = this.activeScanner.PosCommon.RetrieveStatistics(stats);
                // An empty reply means the device defines no statistics.
                if (sRet.Length == 0)
                {
                    MessageBox.Show("No Statistics are defined for this device.\r\n" + ret);

                }
                else
                {
                    xDoc.LoadXml(sRet);

                    // process statistics
                    foreach (XmlNode xmlRoot in xDoc.DocumentElement.ChildNodes)
                    {
                        // Equipment statistics subtree
                        if (xmlRoot.Name == "Equipment")
                        {
                            // DeviceCategory carries its value in the UPOS attribute; every other
                            // child uses its inner text.
                            ret += "Device information statistics:\r\n";
                            
                            // output properties
                            foreach (XmlElement e1 in xmlRoot.ChildNodes)
                            {
                                // add name/value pair
                                if (e1.Name == "DeviceCategory")
                                    ret += "   " + e1.Name + " = " + e1.GetAttribute("UPOS") + "\r\n";
                                else
                                    ret += "   " + e1.Name + " = " + e1.InnerText + "\r\n";
                            }
                        }

                        // Event statistics subtree
                        if (xmlRoot.Name == "Event")
                        {
                            ret += "Device statistics:\r\n";

                            // output parameters
                            foreach (XmlNode xmlParam in xmlRoot.ChildNodes)
                            {
                                // A Parameter missing Name or Value prints an empty string for
                                // that part.
                                if (xmlParam.Name == "Parameter")
                                {
                                    // reading name/value pair
                                    string sName = "";
                                    string sValue = "";
                                    foreach (XmlNode xmlPar in xmlParam.ChildNodes)
                                    {
                                        if (xmlPar.Name == "Name")
                                            sName = xmlPar.InnerText;
                                        if (xmlPar.Name == "Value")
                                            sValue = xmlPar.InnerText;
                                    }
                                    ret += "   " + sName + " = " + sValue + "\r\n";
                                }
                            }

                            // output manufacturer specific statistics
                            ret += "Manufacturer specific device statistics:\r\n";
                            // A second pass over the same children. Manufacturer-specific lines
                            // therefore always follow all Parameter lines, whatever their order in
                            // the XML. The heading is written even when there are none.
                            foreach (XmlNode xmlParam in xmlRoot.ChildNodes)
                            {
                                if (xmlParam.Name == "ManufacturerSpecific")
                                {
                                    // reading name/value pair
                                    string sName = "";
                                    string sValue = "";
                                    string sUOM = "";
                                    foreach (XmlNode xmlPar in xmlParam.ChildNodes)
                                    {
                                        if (xmlPar.Name == "Name")
                                            sName = xmlPar.InnerText;
                                        if (xmlPar.Name == "Value")
                                            sValue = xmlPar.InnerText;
                                        if (xmlPar.Name == "unitofmeasure")
                                            sUOM = xmlPar.InnerText;
                                    }
                                    ret += "   " + sName + " = " + sValue + " " + sUOM + "\r\n";
                                }
                            }
                        }
                    }

                    // A single box shows all subtrees. Root children other than Equipment and
                    // Event are ignored.
                    MessageBox.Show(ret);
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(e.ToString());
            }
        }

        /// <summary>
        /// This function is used to release the device used by any other application.
        /// </summary>
        public void ReleaseDevice()
        {
            // Releases the claim only. The device stays open, and ActiveScanner and IsOpen are
            // unchanged, so the device can be claimed again.
            PosDevice pCurrent = this.activeScanner;
            if (pCurrent == null)
                return;

            try
            {
                // The inner finally restores the cursor even when Release throws; the outer catch
                // then reports the error.
                Cursor cursor = Cursor.Current;
                Cursor.Current = Cursors.WaitCursor;
                try
                {
                    pCurrent.PosCommon.Release();
                }
                finally
                {
                    Cursor.Current = cursor;
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(e.ToString());
            }

        }

        /// <summary>
        /// This function is used to attach event handlers to the scanner events.
        /// </summary>
        /// <param name="pc"></param>
        /// <param name="attach"> if true the handlers are attached, otherwise they are removed</param>
        void HookUpEvents(PosCommon pc, bool attach)
        {
            if (pc == null)
                return;
            // Directly add or remove events to the PosCommon object,
            // or add Reflection code to access these events when the
            // PosCommon object is not known until run-time.
            if (attach)
            {
                // Each attach adds a subscription, so every attach should be matched by exactly
                // one detach.
                pc.StatusUpdateEvent += new StatusUpdateEventHandler(co_OnStatusUpdateEvent);
                pc.DirectIOEvent += new DirectIOEventHandler(co_OnDirectIOEvent);
            }
            else
            {
                // A new delegate removes the old one, because delegates compare equal by target
                // and method.
                pc.StatusUpdateEvent -= new StatusUpdateEventHandler(co_OnStatusUpdateEvent);
                pc.DirectIOEvent -= new DirectIOEventHandler(co_OnDirectIOEvent);
            }

            // Attempt to set optional events via reflection code (so we
            // can avoid having to know the PosCommon object at design-time
            EventInfo ei;

            // DataEvent, ErrorEvent and OutputCompleteEvent exist only on some device types. They
            // are looked up by reflection and skipped when absent.
            ei = pc.GetType().GetEvent("DataEvent");
            if (ei != null)
            {
                // co_OnDataEvent is an instance method, so it is removed only when called on the
                // same POSForNet instance that attached it.
                if (attach)
                    ei.AddEventHandler(pc, new DataEventHandler(co_OnDataEvent));
                else
                    ei.RemoveEventHandler(pc, new DataEventHandler(co_OnDataEvent));
            }

            ei = pc.GetType().GetEvent("ErrorEvent");
            if (ei != null)
            {
                if (attach)
                    ei.AddEventHandler(pc, new DeviceErrorEventHandler(co_OnErrorEvent));
                else
                    ei.RemoveEventHandler(pc, new DeviceErrorEventHandler(co_OnErrorEvent));
            }

            ei = pc.GetType().GetEvent("OutputCompleteEvent");
            if (ei != null)
            {
                if (attach)
                    ei.AddEventHandler(pc, new OutputCompleteEventHandler(co_OnOutputCompleteEvent));
                else
                    ei.RemoveEventHandler(pc, new OutputCompleteEventHandler(co_OnOutputCompleteEvent));
            }
        }
        #endregion POS Utility functions.
    }
}
