using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Framework
{
  /// <summary>
  /// Klasse der bruges til at association en control med en uip der først skal loades når control bliver aktiv
  /// </summary>
  public class DelayLoadedUIP
  {
    /// <summary>
    /// Raised at most once per instance, the first time checkVisibility is called.
    /// </summary>
    public event EventHandler<LaunchFunctionEventAgrs> LoadUIP;

    private bool _isLoaded;
    private Control _parentControl;
    private LaunchFunctionEventAgrs _lfea;

    public DelayLoadedUIP(LaunchFunctionEventAgrs lfea, Control c)
    {
      _isLoaded = false;
      _parentControl = c;
      _lfea = lfea;
    }

    public Control parentControl
    {
      get { return _parentControl; }
    }

    public void checkVisibility()
    {
      if(!_isLoaded)
      {
        // The flag is set after the handlers run, so a handler that throws leaves the UIP unloaded
        // and it is tried again on the next check.
        OnLoadUIP(_lfea);
        _isLoaded = true;
      }
    }

    protected virtual void OnLoadUIP(LaunchFunctionEventAgrs lfea)
    {
      if (LoadUIP != null)
      {
        LoadUIP(this, lfea);
      }
    }
  }

  /// <summary>
  /// En liste af delayloadeduips
  /// </summary>
  public class DelayLoadedUIPList : List<DelayLoadedUIP>
  {
    /// <summary>
    /// Loads every entry registered for the given control; entries for other controls are left as
    /// they are.
    /// </summary>
    public void check(Control c)
    {
      foreach (DelayLoadedUIP d in this)
      {
        if (c == d.parentControl)
        {
          d.checkVisibility();
        }
      }
    }
  }
}
