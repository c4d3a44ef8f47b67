namespace CmCaptureOcxLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dispatch-only source interface: the control raises these events through IDispatch::Invoke by
    /// DispId, so the GUID and each DispId must match the control's type library or the events
    /// never arrive.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("B055F68F-7F0F-4C89-9216-746954EBDFC7"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DCmCaptureOcxEvents
    {
        /// <summary>
        /// PreserveSig keeps the signature as declared, with no HRESULT rewriting; changing a
        /// parameter type or count breaks the Invoke argument marshalling.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void GetImageFileName([MarshalAs(UnmanagedType.BStr)] string FileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void FinishSeriesCapture();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void GetRButtonDownPoint(int pX, int pY, int pZ);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void GetLButtonDown(int pX, int pY, int pZ);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void GetLButtonUp(int pX, int pY, int pZ);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void GetMouseMove(int pX, int pY, int pZ);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void GetDoubleDown(int pX, int pY, int pZ);
        /// <summary>
        /// The parameter names follow the Win32 key-down message (character, repeat count, flags).
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void GetKeyDown(int nChar, int nRepCnt, int nFlags);
    }
    /// <summary>
    /// These delegates mirror the interface methods one for one and are hidden from COM, so each
    /// signature must follow its method.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_FinishSeriesCaptureEventHandler();
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetDoubleDownEventHandler(int pX, int pY, int pZ);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetImageFileNameEventHandler([MarshalAs(UnmanagedType.BStr)] string FileName);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetKeyDownEventHandler(int nChar, int nRepCnt, int nFlags);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetLButtonDownEventHandler(int pX, int pY, int pZ);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetLButtonUpEventHandler(int pX, int pY, int pZ);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetMouseMoveEventHandler(int pX, int pY, int pZ);
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler(int pX, int pY, int pZ);
}
