/*
 * Exposes the capture control's COM connection-point events as eight .NET events, giving each
 * subscribed handler its own sink helper. The constructor stores the control's
 * IConnectionPointContainer, and the first add on any event runs Init. Init looks up the
 * connection point for the _DCmCaptureOcxEvents interface and creates the helper list. Each add
 * advises a new helper that holds one delegate and its cookie. Each remove finds the first helper
 * holding an equal delegate, unadvises it, and releases the connection point once the list is
 * empty. Every accessor locks on the instance, so they share m_ConnectionPoint and
 * m_aEventSinkHelpers without interleaving.
 */
namespace CmCaptureOcxLib
{
	using Microsoft.Win32;
	using System;
	using System.Collections;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.ComTypes;

	internal sealed partial class _DCmCaptureOcxEvents_EventProvider : _DCmCaptureOcxEvents_Event, System.IDisposable
	{
		// Fields
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one _DCmCaptureOcxEvents_SinkHelper per subscribed handler across all eight
		/// events; it is null until Init runs and is set back to null when the last helper is
		/// removed.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null before the first subscription and again after the last removal; the add accessors
		/// use that null to decide whether to call Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		// Methods
		private void Init()
		{
			// Looks up the connection point by the GUID of the _DCmCaptureOcxEvents interface, so
			// the control must offer that outgoing interface. Init also replaces the helper list
			// with an empty one, which is why the add accessors call it only while
			// m_ConnectionPoint is null.
			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
			System.Guid eventsGuid = typeof(_DCmCaptureOcxEvents).GUID;
			this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
			this.m_ConnectionPoint = connectionPoint;
			this.m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// Each handler gets its own sink helper and its own Advise call, so adding the same
		/// delegate twice makes two connections with two cookies, and each remove undoes one of
		/// them.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetImageFileNameEventHandler GetImageFileName
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					// Advise registers the helper with the control and returns the cookie that
					// Unadvise later needs; the helper joins the list only after Advise returns,
					// so a throwing Advise leaves the list unchanged.
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					// Only this event's delegate field is assigned here, and remove searches
					// helpers by this field alone.
					helper.m_GetImageFileNameDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			// Does nothing when the list is null, which means no handler is subscribed on any
			// event. Otherwise it walks the helpers in order and stops at the first whose delegate
			// equals value. Delegate equality compares target and method, so a new delegate for
			// the same method on the same object still matches. A null value never matches,
			// because the field must be non-null and Equals(null) is false. If no helper matches,
			// nothing changes.
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetImageFileNameDelegate != null) && helper.m_GetImageFileNameDelegate.Equals(value))
							{
								// The helper is removed before Unadvise, and the loop breaks right
								// after, so the indices shifted by RemoveAt are never read.
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								// count is taken before RemoveAt, so a value of 1 means
								// the list is now empty. For example, one handler subscribed gives
								// a count of 1, then 0 after removal, and the connection point is
								// released. The list holds helpers for all eight events, so the
								// release happens only when no handler of any event remains.
								if (count <= 1)
								{
									// Releasing the runtime callable wrapper drops this provider's
									// reference to the connection point; nulling both fields makes
									// the next add run Init again.
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same subscribe and unsubscribe pattern as GetImageFileName, with the handler kept in
		/// m_FinishSeriesCaptureDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_FinishSeriesCaptureEventHandler FinishSeriesCapture
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_FinishSeriesCaptureDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_FinishSeriesCaptureDelegate != null) && helper.m_FinishSeriesCaptureDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in
		/// m_GetRButtonDownPointDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler GetRButtonDownPoint
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetRButtonDownPointDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetRButtonDownPointDelegate != null) && helper.m_GetRButtonDownPointDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in m_GetLButtonDownDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetLButtonDownEventHandler GetLButtonDown
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetLButtonDownDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetLButtonDownDelegate != null) && helper.m_GetLButtonDownDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in m_GetLButtonUpDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetLButtonUpEventHandler GetLButtonUp
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetLButtonUpDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetLButtonUpDelegate != null) && helper.m_GetLButtonUpDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in m_GetMouseMoveDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetMouseMoveEventHandler GetMouseMove
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetMouseMoveDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetMouseMoveDelegate != null) && helper.m_GetMouseMoveDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in m_GetDoubleDownDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetDoubleDownEventHandler GetDoubleDown
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetDoubleDownDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetDoubleDownDelegate != null) && helper.m_GetDoubleDownDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as GetImageFileName, with the handler kept in m_GetKeyDownDelegate.
		/// </summary>
		public event _DCmCaptureOcxEvents_GetKeyDownEventHandler GetKeyDown
		{
			add
			{
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_ConnectionPoint == null)
					{
						this.Init();
					}
					helper = new _DCmCaptureOcxEvents_SinkHelper();
					int cookie = 0;
					this.m_ConnectionPoint.Advise(helper, out cookie);
					helper.m_dwCookie = cookie;
					helper.m_GetKeyDownDelegate = value;
					this.m_aEventSinkHelpers.Add(helper);
				}
			}
			remove
			{
				int count;
				_DCmCaptureOcxEvents_SinkHelper helper;
				lock (this)
				{
					if (this.m_aEventSinkHelpers != null)
					{
						count = this.m_aEventSinkHelpers.Count;
						int index = 0;
						while (index < count)
						{
							helper = (_DCmCaptureOcxEvents_SinkHelper) this.m_aEventSinkHelpers[index];
							if ((helper.m_GetKeyDownDelegate != null) && helper.m_GetKeyDownDelegate.Equals(value))
							{
								this.m_aEventSinkHelpers.RemoveAt(index);
								this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
								if (count <= 1)
								{
									System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								break;
							}
							index++;
						}
					}
				}
			}
		}

		// Constructors

		public _DCmCaptureOcxEvents_EventProvider(object container)
		{
			// On a COM object this cast queries for IConnectionPointContainer and throws
			// InvalidCastException if the object does not support it; no connection point is
			// looked up until the first add.
			this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) container;
		}

		/// <summary>
		/// Calls ReleaseEventSinks first, then tells the runtime not to finalize this instance.
		/// </summary>
		public void Dispose()
		{
			this.ReleaseEventSinks();
			System.GC.SuppressFinalize(this);
		}
	}
}
