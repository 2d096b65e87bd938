namespace PrireRel.Controls
{
    using System.Windows.Forms;

    /// <summary>
    /// Reads the state of a modifier key the way the Win32 GetKeyState call reports it: the
    /// high bit set (a negative value, -128) while the key is down, 0 otherwise. Left and right
    /// control keys both report the control key.
    /// </summary>
    public class Keyboard
    {
        public enum VirtualKeyStates
        {
            VK_LCONTROL = 0xA2,
            VK_RCONTROL = 0xA3
        }

        public static short GetKeyState(VirtualKeyStates nVirtKey)
        {
            switch (nVirtKey)
            {
                case VirtualKeyStates.VK_LCONTROL:
                case VirtualKeyStates.VK_RCONTROL:
                    return (Control.ModifierKeys & Keys.Control) == Keys.Control ? (short)-128 : (short)0;
                default:
                    return 0;
            }
        }
    }
}
