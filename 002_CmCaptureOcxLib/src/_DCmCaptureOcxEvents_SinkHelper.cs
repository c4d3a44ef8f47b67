namespace CmCaptureOcxLib
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// Receives event calls from the COM control and forwards each one to the matching delegate
	/// field; ClassInterfaceType.None exposes only the _DCmCaptureOcxEvents interface to COM.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _DCmCaptureOcxEvents_SinkHelper : _DCmCaptureOcxEvents
	{
		/// <summary>
		/// A null field means no handler is attached, and the event is then dropped without error.
		/// </summary>
		public _DCmCaptureOcxEvents_GetImageFileNameEventHandler m_GetImageFileNameDelegate = null;
		public _DCmCaptureOcxEvents_FinishSeriesCaptureEventHandler m_FinishSeriesCaptureDelegate = null;
		public _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler m_GetRButtonDownPointDelegate = null;
		public _DCmCaptureOcxEvents_GetLButtonDownEventHandler m_GetLButtonDownDelegate = null;
		public _DCmCaptureOcxEvents_GetLButtonUpEventHandler m_GetLButtonUpDelegate = null;
		public _DCmCaptureOcxEvents_GetMouseMoveEventHandler m_GetMouseMoveDelegate = null;
		public _DCmCaptureOcxEvents_GetDoubleDownEventHandler m_GetDoubleDownDelegate = null;
		public _DCmCaptureOcxEvents_GetKeyDownEventHandler m_GetKeyDownDelegate = null;

		/// <summary>
		/// Holds the connection-point cookie for this sink; it stays 0 until a connection sets it.
		/// </summary>
		public int m_dwCookie = 0;

		internal _DCmCaptureOcxEvents_SinkHelper()
		{
		}

		public void GetImageFileName(string a)
		{
			// Make sure event has a delegate.
			if (m_GetImageFileNameDelegate != null)
			{
				// A handler exception propagates back into the COM caller.
				m_GetImageFileNameDelegate(a);
			}
		}

		public void FinishSeriesCapture()
		{
			// Make sure event has a delegate.
			if (m_FinishSeriesCaptureDelegate != null)
			{
				m_FinishSeriesCaptureDelegate();
			}
		}

		public void GetRButtonDownPoint(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetRButtonDownPointDelegate != null)
			{
				// The three ints are passed through unchanged, in the order the control sends
				// them.
				m_GetRButtonDownPointDelegate(a, b, c);
			}
		}

		public void GetLButtonDown(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetLButtonDownDelegate != null)
			{
				m_GetLButtonDownDelegate(a, b, c);
			}
		}

		public void GetLButtonUp(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetLButtonUpDelegate != null)
			{
				m_GetLButtonUpDelegate(a, b, c);
			}
		}

		public void GetMouseMove(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetMouseMoveDelegate != null)
			{
				m_GetMouseMoveDelegate(a, b, c);
			}
		}

		public void GetDoubleDown(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetDoubleDownDelegate != null)
			{
				m_GetDoubleDownDelegate(a, b, c);
			}
		}

		public void GetKeyDown(int a, int b, int c)
		{
			// Make sure event has a delegate.
			if (m_GetKeyDownDelegate != null)
			{
				m_GetKeyDownDelegate(a, b, c);
			}
		}
	}
}
