/*
 * Bridges the COM object's connection-point events to .NET delegates for four events. The
 * constructor only stores the wrapped object as a connection point container. The first add of any
 * event calls Init, which finds the connection point and starts an empty list of sink helpers.
 * Each add advises a new helper holding one delegate and its cookie. Each remove unadvises the
 * first helper matching the handler, and removing the last one releases the connection point and
 * clears both fields so a later add initializes again. All adds and removes run under a lock on
 * the instance, since they share these fields.
 */
namespace BelbeNia
{
	using System;
	using System.Runtime.InteropServices;
	using System.Collections;
	using System.Reflection;

	internal sealed partial class IBelbeNiaObjEvents_EventProvider : 
		BelbeNia.IBelbeNiaObjEvents_Event,
		System.IDisposable
	{
		/// <summary>
		/// Set only by the constructor and read only by Init.
		/// </summary>
		private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink helper per subscribed handler, across all four events; null before the first
		/// add and again after the last remove.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;		
		/// <summary>
		/// Add methods test this for null to decide whether Init must run first.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// Runs only from add methods while the lock is held, so the lookup happens once per
		/// subscribe cycle.
		/// </summary>
		private void Init()
		{
			UCOMIConnectionPoint cp = null;
			Guid g = new Guid(new byte[] {93,209,59,37,54,199,175,77,183,141,104,167,227,169,145,99});
			m_ConnectionPointContainer.FindConnectionPoint(ref g, out cp);
			m_ConnectionPoint = cp;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}
		public void add_OnDeletePicture(BelbeNia.IBelbeNiaObjEvents_OnDeletePictureEventHandler h) 
		{
			// The lock keeps Init, Advise and the list update together, so concurrent adds cannot
			// both initialize or see a half-built list.
			lock(this)
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = new BelbeNia.IBelbeNiaObjEvents_SinkHelper();
				int cookie = 0;
				// Advise registers the helper with the COM source and returns the cookie that
				// Unadvise later needs to detach exactly this helper.
				m_ConnectionPoint.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				// Only this event's delegate field is set, so each helper serves a single handler
				// of a single event.
				sh.m_OnDeletePictureDelegate = h;
				m_aEventSinkHelpers.Add(sh);
			}
		}
		public void remove_OnDeletePicture(BelbeNia.IBelbeNiaObjEvents_OnDeletePictureEventHandler h) 
		{
			lock(this)
			{
				// don't do anything if there are no subscribers...
				if (null == m_aEventSinkHelpers)
				{
					return;
				}
				// The count is taken before any removal so the check below can tell whether the
				// helper being removed is the last one.
				int numEventSinkHelpers = m_aEventSinkHelpers.Count;
				for(int i = 0;i<numEventSinkHelpers;i++)
				{
					BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = (BelbeNia.IBelbeNiaObjEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Helpers made for other events leave this field null and are skipped;
					// delegate Equals matches on method and target, not on instance identity.
					if(null!=sh.m_OnDeletePictureDelegate && true == sh.m_OnDeletePictureDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sh.m_dwCookie);
						// Example: with one helper the count is 1, so after Unadvise the
						// connection point is released and both fields go null; the next add then
						// calls Init again.
						if(numEventSinkHelpers<=1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Only the first match is removed, so a handler added twice needs two
						// removes.
						break;
					}
				}
			}
		}
		public void add_BeforeDeletePicture(BelbeNia.IBelbeNiaObjEvents_BeforeDeletePictureEventHandler h) 
		{
			lock(this)
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = new BelbeNia.IBelbeNiaObjEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_BeforeDeletePictureDelegate = h;
				m_aEventSinkHelpers.Add(sh);
			}
		}
		public void remove_BeforeDeletePicture(BelbeNia.IBelbeNiaObjEvents_BeforeDeletePictureEventHandler h) 
		{
			lock(this)
			{
				// don't do anything if there are no subscribers...
				if (null == m_aEventSinkHelpers)
				{
					return;
				}
				int numEventSinkHelpers = m_aEventSinkHelpers.Count;
				for(int i = 0;i<numEventSinkHelpers;i++)
				{
					BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = (BelbeNia.IBelbeNiaObjEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Same matching as the other remove methods, applied to the before-delete
					// delegate field.
					if(null!=sh.m_BeforeDeletePictureDelegate && true == sh.m_BeforeDeletePictureDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sh.m_dwCookie);
						if(numEventSinkHelpers<=1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		public void add_BeforeSavePicture(BelbeNia.IBelbeNiaObjEvents_BeforeSavePictureEventHandler h) 
		{
			lock(this)
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = new BelbeNia.IBelbeNiaObjEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_BeforeSavePictureDelegate = h;
				m_aEventSinkHelpers.Add(sh);
			}
		}
		public void remove_BeforeSavePicture(BelbeNia.IBelbeNiaObjEvents_BeforeSavePictureEventHandler h) 
		{
			lock(this)
			{
				// don't do anything if there are no subscribers...
				if (null == m_aEventSinkHelpers)
				{
					return;
				}
				int numEventSinkHelpers = m_aEventSinkHelpers.Count;
				for(int i = 0;i<numEventSinkHelpers;i++)
				{
					BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = (BelbeNia.IBelbeNiaObjEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Same matching, applied to the before-save delegate field.
					if(null!=sh.m_BeforeSavePictureDelegate && true == sh.m_BeforeSavePictureDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sh.m_dwCookie);
						if(numEventSinkHelpers<=1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		public void add_OnSavePicture(BelbeNia.IBelbeNiaObjEvents_OnSavePictureEventHandler h) 
		{
			lock(this)
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}

				BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = new BelbeNia.IBelbeNiaObjEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sh, out cookie);
				sh.m_dwCookie = cookie;
				sh.m_OnSavePictureDelegate = h;
				m_aEventSinkHelpers.Add(sh);
			}
		}
		public void remove_OnSavePicture(BelbeNia.IBelbeNiaObjEvents_OnSavePictureEventHandler h) 
		{
			lock(this)
			{
				// don't do anything if there are no subscribers...
				if (null == m_aEventSinkHelpers)
				{
					return;
				}
				int numEventSinkHelpers = m_aEventSinkHelpers.Count;
				for(int i = 0;i<numEventSinkHelpers;i++)
				{
					BelbeNia.IBelbeNiaObjEvents_SinkHelper sh = (BelbeNia.IBelbeNiaObjEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Same matching, applied to the on-save delegate field.
					if(null!=sh.m_OnSavePictureDelegate && true == sh.m_OnSavePictureDelegate.Equals(h))
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(sh.m_dwCookie);
						if(numEventSinkHelpers<=1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
		public IBelbeNiaObjEvents_EventProvider (object baseObject)
		{
			// The cast throws if the object is not a connection point container.
			m_ConnectionPointContainer = (System.Runtime.InteropServices.UCOMIConnectionPointContainer)baseObject ;
		}
		public void Dispose()
		{
			// Calls the type's non-public instance Finalize through reflection, then
			// SuppressFinalize keeps the collector from running it again.
			GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null) ;
			System.GC.SuppressFinalize(this) ;
		}
	}
}
