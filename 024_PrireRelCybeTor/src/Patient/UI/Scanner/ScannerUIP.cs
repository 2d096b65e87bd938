/*
 * Waits for one barcode scan through POS for .NET and passes the scanned text to ShowPatientByCpr.
 * startFunction takes a POSForNet from args["POSDevice"], or a new one built on a fresh
 * PosExplorer if none is passed or it is not open. EnablePOS then attaches co_OnDataEvent to the
 * active scanner's DataEvent through reflection. On a data event the label bytes are decoded as
 * ASCII and the patient is opened on the control's thread. In finally the handler is detached, the
 * device released and closed, and the dialog closed. Cancel does the same teardown and reports
 * Canceled completion.
 */
using System;

using System.Text;

using PrireRel.CybeTor.Framework;
using Microsoft.PointOfService;
using System.Windows.Forms;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.UI.Scanner
{
    internal class ScannerUIP : ToolContextUIPBase
    {
        private ScannerControl ctrl;
        private FunctionArguments funcArgs;
        internal PosExplorer explorer;
        internal POSForNet POS;
        internal POSForNet.PosDevice activeScanner;
        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public ScannerUIP()
        {
            this.FunctionID = "M619";
            FunctionName = "Indlæs stregkode";

            this.MenuItemOK.Visible = false;
            this.MenuItemApply.Visible = false;
            // Escape is tied to the Cancel item, whose Click handler is attached in startFunction.
            this.MenuItemEscapeKey = this.MenuItemCancel;
        }

        public override void startFunction()
        {
            startFunction(null);
        }
        public override void startFunction(FunctionArguments args)
        {
            funcArgs = args;
            ctrl = new ScannerControl();
            MainControl = ctrl;

            MenuItemCancel.Click += new EventHandler(MenuItemCancel_Click);

            // A value that is not a POSForNet becomes null, which EnablePOS treats the same as no
            // device.
            POS = args != null ? args["POSDevice"] as POSForNet : null;
            EnablePOS();
        }

        private void MenuItemCancel_Click(object sender, System.EventArgs e)
        {
            // activeScanner stays null if EnablePOS failed before assigning it; the handler is
            // detached before Release and Close so no further data event reaches this object.
            if (activeScanner != null)
            {
                HookUpEvents(activeScanner.PosCommon, false);
                activeScanner.PosCommon.Release();
                activeScanner.PosCommon.Close();
            }

            FunctionCompleteEventArgs evArg
                = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, funcArgs);
            OnFunctionCompletion(this, evArg);
        }

        private void OpenPatient(string cpr)
        {
            PrireRel.CybeTor.Framework.Statics.ShowPatientByCpr(cpr);
            this.Close();
        }

        public bool EnablePOS()
        {
            // An existing device is reused only while it is open.
            if (POS == null || POS.IsOpen == false)
            {
                explorer = new PosExplorer();
                POS = new POSForNet(explorer);
            }

            // If ActiveScanner or attaching throws, the error is logged, a message is shown and
            // false is returned, leaving the dialog open with nothing attached.
            try
            {
                activeScanner = POS.ActiveScanner;
                HookUpEvents(activeScanner.PosCommon, true);
                return true;
            }
            catch(Exception ex)
            {
                log.Error("PosForNet :" + ex.Message);
                MessageBox.Show("Scannereen er ikke tilgængelig");
                return false;
            }
        }

        private void HookUpEvents(PosCommon pc, bool attach)
        {
            if (pc == null)
                return;
            // The event is looked up by name, so a PosCommon type without DataEvent gets nothing
            // attached or removed, with no error.
            EventInfo dataEvent = pc.GetType().GetEvent("DataEvent");
            if (null != dataEvent)
            {
                // Removing with a new delegate instance works because delegate removal matches on
                // target and method.
                if (attach)
                    dataEvent.AddEventHandler(pc, new DataEventHandler(co_OnDataEvent));
                else
                    dataEvent.RemoveEventHandler(pc, new DataEventHandler(co_OnDataEvent));
            }
        }

       public void co_OnDataEvent(object source, DataEventArgs d)
        {
            // JPOS EVENT (RECEIVING SCANNER INPUT)
            ASCIIEncoding encoding = new ASCIIEncoding();
            try
            {
                PosCommon Scanner = source as PosCommon;
                // The label bytes are decoded as ASCII, so for example bytes 0x31 0x32 give "12".
                String scanData = encoding.GetString((activeScanner.PosCommon as Microsoft.PointOfService.Scanner).ScanDataLabel);
                
                PropertyInfo dataEventEnabledPropInfo = Scanner.GetType().GetProperty("DataEventEnabled");
                if (dataEventEnabledPropInfo != null)
                {
                    try
                    {
                        // Setting DataEventEnabled back to true goes through reflection; failures
                        // are only logged so the scan is still processed.
                        dataEventEnabledPropInfo.SetValue(Scanner, true, null);

                    }
                    catch (PosControlException jEx)
                    {
                        log.Error("PosfoNET: " + jEx.Message);
                    }
                }
                // Invoke runs OpenPatient on the control's thread, because data events can arrive
                // on another thread and WinForms controls must be used from the thread that
                // created them.
                OpenPatientInvoke(scanData);


            }

            catch (PosControlException jEx)
            {
                log.Error("PosfoNET: " + jEx.Message);

            }
            finally
            { 
                // finally runs whether or not the scan was handled, so the device is released and
                // the dialog closed after a single data event.
                encoding = null;
                if (activeScanner != null)
                {
                    HookUpEvents(activeScanner.PosCommon, false);
                    activeScanner.PosCommon.Release();
                    activeScanner.PosCommon.Close();
                }
                this.CloseFormInvoke(source, d);
            }
        }

        private delegate void CloseFormCallback();
        private delegate void OpenPatientCallback(String text);

        /// <summary>
        /// Does the same teardown and Canceled completion as MenuItemCancel_Click.
        /// </summary>
        private void buttonCancel_Click(object sender, System.EventArgs e)
        {
            if (activeScanner != null)
            {
                HookUpEvents(activeScanner.PosCommon, false);
                activeScanner.PosCommon.Release();
                activeScanner.PosCommon.Close();
            }
            FunctionCompleteEventArgs evArg
                = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled, funcArgs);
            OnFunctionCompletion(this, evArg);
        }
      

        private void OpenPatientInvoke(string text)
        {
            OpenPatientCallback mt = new OpenPatientCallback(OpenPatient);
            this.ctrl.Invoke(mt, new object[] { text });
        }

        private void FunctionCompletion()
        {
            FunctionCompleteEventArgs evArg
                = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful, funcArgs);
            OnFunctionCompletion(this, evArg);
        }

        private void CloseFormInvoke(object source, DataEventArgs d)
        {
            if (this.ctrl.InvokeRequired)
            {
                // Calls itself again on the control's thread and returns, so the close logic below
                // runs only once and on that thread.
                this.ctrl.Invoke(new CloseFormCallback(delegate { CloseFormInvoke(source, d); }));
                return;
            }
            if (QueryClose())
            {
                if (IsCallbackRequired)
                {
                    // Unlike FunctionCompletion, these default-constructed arguments carry no
                    // funcArgs, and completion is only raised when a callback is required.
                    FunctionCompleteEventArgs evArg = new FunctionCompleteEventArgs();
                    evArg.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    OnFunctionCompletion(this, evArg);
                }
                this.Close();
            }
        }
    }
}
