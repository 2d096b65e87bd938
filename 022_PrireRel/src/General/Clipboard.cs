/*
 * Abstract clipboard for calendar data objects: Copy or Cut replaces the held objects with the
 * given array and records the mode, and subclasses implement Paste for a date and set of
 * resources, reporting pasted objects through DataObjectsPasted.
 */
namespace PrireRel.General
{
  using System;
  using System.Collections;
  using System.Collections.Generic;
  using System.Threading;


  using PrireRel.Data;
  using PrireRel.Calendar.Interfaces;

	public abstract class Clipboard : ICalendarClipboard
	{
    public delegate void DataObjectsPastedEventHandler(IEnumerable<DataObject> dataObjects);

    public event DataObjectsPastedEventHandler DataObjectsPasted;
    /// <summary>
    /// Raises the event only when a handler is attached.
    /// </summary>
    internal void OnDataObjectsPasted(List<DataObject> dataObjects)
    {
      if(DataObjectsPasted != null)
      {
        this.DataObjectsPasted(dataObjects);
      }
    }

    protected DataManager _DataManager;
    protected ArrayList _DataObjects = new ArrayList();
    protected enum Modes : byte
    {
      Cut = 0,
      Copy = 1
    }
    protected Modes _Mode;

    public Clipboard(DataManager DM)
    {
      _DataManager = DM;
    }

    protected void Clear()
    {
      _DataObjects.Clear();
    }

    /// <summary>
    /// Shows the wait cursor and blocks the calling thread for 500 ms before restoring the arrow.
    /// </summary>
    private void Busy()
    {
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
      System.Threading.Thread.Sleep(500);
      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow;
    }

    public void Copy(DataObject[] DataObjects)
    {
      // A new ArrayList is assigned rather than clearing the old one, so an earlier reference to
      // the previous list keeps its contents.
      _DataObjects = new ArrayList();
      _DataObjects.AddRange(DataObjects);
      _Mode = Modes.Copy;
      Busy();
    }

    public void Cut(DataObject[] DataObjects)
    {
      _DataObjects = new ArrayList();
      _DataObjects.AddRange(DataObjects);
      _Mode = Modes.Cut;
      Busy();
    }

    public abstract void Paste(DateTime DT, ICalendarResource[] Resources, bool showSaturday, bool showSunday);

    public int Count
    {
      get
      {
        return _DataObjects.Count;
      }
    }


  }
}
