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

		public void GetImageFileName(string fileName)
		{
			// Make sure event has a delegate.
			if (m_GetImageFileNameDelegate != null)
			{
				// A handler exception propagates back into the COM caller.
				m_GetImageFileNameDelegate(fileName);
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

		public void GetRButtonDownPoint(int pX, int pY, int pZ)
		{
			// Make sure event has a delegate.
			if (m_GetRButtonDownPointDelegate != null)
			{
				// The three ints are passed through unchanged, in the order the control sends
				// them.
				m_GetRButtonDownPointDelegate(pX, pY, pZ);
			}
		}

		public void GetLButtonDown(int pX, int pY, int pZ)
		{
			// Make sure event has a delegate.
			if (m_GetLButtonDownDelegate != null)
			{
				m_GetLButtonDownDelegate(pX, pY, pZ);
			}
		}

		public void GetLButtonUp(int pX, int pY, int pZ)
		{
			// Make sure event has a delegate.
			if (m_GetLButtonUpDelegate != null)
			{
				m_GetLButtonUpDelegate(pX, pY, pZ);
			}
		}

		public void GetMouseMove(int pX, int pY, int pZ)
		{
			// Make sure event has a delegate.
			if (m_GetMouseMoveDelegate != null)
			{
				m_GetMouseMoveDelegate(pX, pY, pZ);
			}
		}

		public void GetDoubleDown(int pX, int pY, int pZ)
		{
			// Make sure event has a delegate.
			if (m_GetDoubleDownDelegate != null)
			{
				m_GetDoubleDownDelegate(pX, pY, pZ);
			}
		}

		public void GetKeyDown(int nChar, int nRepCnt, int nFlags)
		{
			// Make sure event has a delegate.
			if (m_GetKeyDownDelegate != null)
			{
				m_GetKeyDownDelegate(nChar, nRepCnt, nFlags);
			}
		}
	}
}
