/*
 * Routes key events from the Chromium browser back into the WinForms message pipeline. Before the
 * page sees a key, the key is turned into a Windows keyboard message and run on the UI thread
 * through the application message filters and then the control's preprocessing. The result decides
 * whether Chromium drops the key, treats it as a shortcut, or passes it on normally.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using CefSharp;

namespace PrireRel.CybeTor.WebSchema.UI
{
    public class FakeKeyboardHandler : IKeyboardHandler
    {
        public bool OnPreKeyEvent(IWebBrowser chromiumWebBrowser, IBrowser browser, KeyType type, int windowsKeyCode,
            int nativeKeyCode, CefEventFlags modifiers, bool isSystemKey, ref bool isKeyboardShortcut)
        {
            var handled = false;
            isKeyboardShortcut = false;

            // Tab is left to the browser so focus moves between form fields.
            if (windowsKeyCode == (int)Keys.Tab)
            {
                return false;
            }

            // Plain characters without Alt go straight to the page; only characters typed with Alt
            // are offered to WinForms, like key downs and key ups.
            if (type == KeyType.Char && ((modifiers & CefEventFlags.AltDown) != CefEventFlags.AltDown))
            {
                return false;
            }

            // The cast relies on the browser being a WinForms control, since its handle and Invoke
            // are used below.
            var control = chromiumWebBrowser as Control;
            int msgType = 0;

            switch (type)
            {
                case KeyType.RawKeyDown:
                    if (isSystemKey)
                    {
                        msgType = 0x0104; //WM_SYSKEYDOWN
                    }
                    else
                    {
                        msgType = 0x0100; //WM_KEYDOWN
                    }

                    break;
                case KeyType.KeyUp:
                    if (isSystemKey)
                    {
                        msgType = 0x0105; //WM_SYSKEYUP;
                    }
                    else
                    {
                        msgType = 0x0101; //WM_KEYUP;
                    }

                    break;
                case KeyType.Char:
                    if (isSystemKey)
                    {
                        msgType = 0x0106; //WM_SYSCHAR;
                    }
                    else
                    {
                        msgType = 0x0102; //WM_CHAR ;
                    }

                    break;
                // Other key types are not expected here; if the assert is ignored, msgType stays
                // 0.
                default:
                    Trace.Assert(false);
                    break;
            }

            var state = PreProcessControlState.MessageNotNeeded;
            // Invoke blocks this thread until the UI thread has run the filters and preprocessing,
            // so state is set before it is read below.
            control.Invoke((Action) (() =>
            {
                var message = new Message {HWnd = control.Handle, Msg = msgType, WParam = (IntPtr) windowsKeyCode, LParam = (IntPtr) nativeKeyCode};
                // A message filter that consumes the key counts as processed, and the control's
                // own preprocessing is then skipped.
                if (Application.FilterMessage(ref message))
                {
                    state = PreProcessControlState.MessageProcessed;
                    return;
                }

                state = control.PreProcessControlMessage(ref message);
            }));

            // MessageNeeded sets the shortcut flag and leaves the key to Chromium;
            // MessageProcessed returns true so Chromium drops the key; MessageNotNeeded returns
            // false without the flag.
            if (state == PreProcessControlState.MessageNeeded)
            {
                isKeyboardShortcut = true;
            }
            else if (state == PreProcessControlState.MessageProcessed)
            {
                handled = true;
            }

            return handled;
        }

        /// <summary>
        /// Keys are never consumed after the page has seen them.
        /// </summary>
        public bool OnKeyEvent(IWebBrowser chromiumWebBrowser, IBrowser browser, KeyType type, int windowsKeyCode,
            int nativeKeyCode,
            CefEventFlags modifiers, bool isSystemKey)
        {
            return false;
        }
    }
}
