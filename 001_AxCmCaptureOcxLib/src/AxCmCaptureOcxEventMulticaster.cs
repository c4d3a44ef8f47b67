/*
 * Receives the capture control's COM event callbacks and forwards each one to the parent wrapper's
 * matching Raise method. Each handler wraps its callback arguments in an event-argument object and
 * passes the parent as sender.
 */
using System;
using System.Runtime.InteropServices;
namespace AxCmCaptureOcxLib
{
	/// <summary>
	///Events class for _DCmCaptureOcxEvents
	/// </summary>

	public class _DCmCaptureOcxEvents_GetImageFileNameEvent
	{public string fileName;public _DCmCaptureOcxEvents_GetImageFileNameEvent(string fileName){this.fileName = fileName;}}

	/// <summary>
	/// ClassInterfaceType.None makes COM see only the implemented event interface, with no
	/// generated class interface.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxCmCaptureOcxEventMulticaster : CmCaptureOcxLib._DCmCaptureOcxEvents
	{
		/// <summary>
		/// Set once by the constructor and used by every handler, so a null parent makes any
		/// callback throw.
		/// </summary>
		private AxCmCaptureOcx parent;
		public AxCmCaptureOcxEventMulticaster(AxCmCaptureOcx parent)
		{
			this.parent=parent;
		}


		public virtual void GetImageFileName(string fileName)
		{
			_DCmCaptureOcxEvents_GetImageFileNameEvent e = new _DCmCaptureOcxEvents_GetImageFileNameEvent( fileName);
			parent.RaiseOnGetImageFileName(this.parent, e);}

		public virtual void FinishSeriesCapture()
		{
			// This callback carries no data, so a plain EventArgs is raised.
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnFinishSeriesCapture(this.parent, e);}

		/// <summary>
		/// The mouse handlers copy pX, pY and pZ into the event object unchanged and in order.
		/// </summary>
		public virtual void GetRButtonDownPoint(int pX, int pY, int pZ)
		{
			_DCmCaptureOcxEvents_GetRButtonDownPointEvent e = new _DCmCaptureOcxEvents_GetRButtonDownPointEvent( pX, pY, pZ);
			parent.RaiseOnGetRButtonDownPoint(this.parent, e);}

		public virtual void GetLButtonDown(int pX, int pY, int pZ)
		{
			_DCmCaptureOcxEvents_GetLButtonDownEvent e = new _DCmCaptureOcxEvents_GetLButtonDownEvent( pX, pY, pZ);
			parent.RaiseOnGetLButtonDown(this.parent, e);}

		public virtual void GetLButtonUp(int pX, int pY, int pZ)
		{
			_DCmCaptureOcxEvents_GetLButtonUpEvent e = new _DCmCaptureOcxEvents_GetLButtonUpEvent( pX, pY, pZ);
			parent.RaiseOnGetLButtonUp(this.parent, e);}

		public virtual void GetMouseMove(int pX, int pY, int pZ)
		{
			_DCmCaptureOcxEvents_GetMouseMoveEvent e = new _DCmCaptureOcxEvents_GetMouseMoveEvent( pX, pY, pZ);
			parent.RaiseOnGetMouseMove(this.parent, e);}

		public virtual void GetDoubleDown(int pX, int pY, int pZ)
		{
			_DCmCaptureOcxEvents_GetDoubleDownEvent e = new _DCmCaptureOcxEvents_GetDoubleDownEvent( pX, pY, pZ);
			parent.RaiseOnGetDoubleDown(this.parent, e);}

		/// <summary>
		/// Character code, repeat count and flags reach the event object unaltered.
		/// </summary>
		public virtual void GetKeyDown(int nChar, int nRepCnt, int nFlags)
		{
			_DCmCaptureOcxEvents_GetKeyDownEvent e = new _DCmCaptureOcxEvents_GetKeyDownEvent( nChar, nRepCnt, nFlags);
			parent.RaiseOnGetKeyDown(this.parent, e);}
	}
}
