namespace CmCaptureOcxLib
{
	internal sealed partial class _DCmCaptureOcxEvents_EventProvider
	{
		/// <summary>
		/// Called by Dispose: unadvises every sink helper still held and lets the connection point
		/// go, as the last remove does, so the next add runs Init again.
		/// </summary>
		private void ReleaseEventSinks()
		{
			lock (this)
			{
				if (this.m_ConnectionPoint != null)
				{
					foreach (_DCmCaptureOcxEvents_SinkHelper helper in this.m_aEventSinkHelpers)
					{
						this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					}
					System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
					this.m_ConnectionPoint = null;
					this.m_aEventSinkHelpers = null;
				}
			}
		}
	}
}
