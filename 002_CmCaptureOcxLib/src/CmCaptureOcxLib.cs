/*
 * Declares the managed COM interop types for a capture control that is reached only through
 * IDispatch. _DCmCaptureOcx carries the calls a host makes into the control. _DCmCaptureOcxEvents
 * is the outgoing interface the control calls back on. Each event member has a delegate with the
 * same parameters, and _DCmCaptureOcxEvents_Event exposes those members as .NET events of those
 * delegate types, so a handler receives exactly what the control passes. Every call is resolved by
 * DispId at run time, so DispIds and parameter types must match the control's type library, while
 * member order has no effect.
 */
namespace CmCaptureOcxLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Outgoing dispinterface the control invokes by DispId 1 to 8 when it raises an event. Its
    /// GUID must equal the source interface the control exposes through its connection points;
    /// otherwise the connection point lookup by this IID finds nothing and no event is delivered.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("B055F68F-7F0F-4C89-9216-746954EBDFC7"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DCmCaptureOcxEvents
    {
        /// <summary>
        /// The control passes one BSTR here, which the marshaler turns into a .NET string before
        /// any handler sees it; a null BSTR arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void GetImageFileName([MarshalAs(UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Carries no arguments, so a handler learns only that the event fired and must query the
        /// control for any related state.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void FinishSeriesCapture();
        /// <summary>
        /// DispIds 3 to 7 all carry three ints in the order pX, pY, pZ, passed through unchanged;
        /// one method taking (int, int, int) can be attached to any of those events.
        /// </summary>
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
        /// The three ints arrive as the control sends them; no conversion or range check happens on
        /// the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void GetKeyDown(int nChar, int nRepCnt, int nFlags);
    }
    /// <summary>
    /// Delegates are declared one per event member, each with that member's exact parameter list.
    /// ComVisible(false) keeps them out of anything exported to COM, because only .NET handlers use
    /// them.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_FinishSeriesCaptureEventHandler();
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetDoubleDownEventHandler(int pX, int pY, int pZ);
    /// <summary>
    /// The BStr attribute mirrors the event member's parameter, so this delegate's signature lines
    /// up with GetImageFileName.
    /// </summary>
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
    /// <summary>
    /// This delegate has the same shape as the other mouse delegates but is a distinct type, so it
    /// cannot be assigned to their events without a new delegate instance.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler(int pX, int pY, int pZ);
    /// <summary>
    /// Dispatch-only interface of the control itself: AxCmCaptureOcx calls it through IDispatch by
    /// DispId, in the same form as _DCmCaptureOcxEvents. AboutBox takes the standard DISPID_ABOUTBOX.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("5D1E7F6A-2C4B-4E8D-9A3F-6B0C1D2E3F41"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DCmCaptureOcx
    {
        /// <summary>
        /// Each int result is the value the control's method produces, taken from the Invoke
        /// result. A failing Invoke is reported by the runtime separately, so callers must check
        /// this value and handle exceptions both.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        int GetCodeCount();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        int PauseVideo();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        int DocumentEnhance(int isAutoProcess);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        int TextRotate(int isRotate);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
        /// <summary>
        /// Both parameter names are kept as the type library gives them. Only position and DispId
        /// matter through IDispatch, so renaming them has no effect on calls. The returned BSTR is
        /// converted to a .NET string and released by the marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string HelloWorld(int __MIDL___DCmCaptureOcx0000, [MarshalAs(UnmanagedType.BStr)] string __MIDL___DCmCaptureOcx0001);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        int AutoCrop(int bAutoCrop);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        int AutoFocus();
        /// <summary>
        /// The path crosses as a BSTR; the managed side does not check it or create any directory,
        /// so any validation belongs to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        int CaptureImage([MarshalAs(UnmanagedType.BStr)] string imgPath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        int CusCrop(int bCusCrop);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        int DeleteFile([MarshalAs(UnmanagedType.BStr)] string filePath);
        /// <summary>
        /// Behind IDispatch this name binds only through DispId 11, so correcting its spelling here
        /// would not change what is called.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        int Destory();
        /// <summary>
        /// Void members give no result to check, so their outcome can be seen only through other
        /// calls or events.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        void EndVideo();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        int GetCurResolutionIndex();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        int GetDevCount();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDevFriendName(int devIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetResolution(int resIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
        int GetResolutionCount();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
        int GetSerImgFileCount();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetSerImgFileNameAt(int fileNameIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        int Initial();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(21)]
        int PreviewFile([MarshalAs(UnmanagedType.BStr)] string filePath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(22)]
        int ReadBarCode(int bReadBar);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(23)]
        int RotateVideo(int rotIndex);
        /// <summary>
        /// Takes an int flag and a BSTR path. Both are passed by position as the second argument
        /// follows the first, so swapping them at a call site changes meaning without any compile
        /// error only when types match.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(24)]
        int SeriesCapture(int bSerCap, [MarshalAs(UnmanagedType.BStr)] string filePath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(25)]
        int SetDenoise(int mode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(26)]
        int SetFileType(int fileIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(27)]
        int SetImageColorMode(int clrIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(28)]
        int SetJpgQuanlity(int quaNum);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(29)]
        int SetResolution(int resIndex);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        int ShowImageSettingWindow();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(31)]
        int StartRun(int bStartRun);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(32)]
        int StartVideo([MarshalAs(UnmanagedType.BStr)] string videoPath, int bAudio);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(33)]
        int UpdataFile([MarshalAs(UnmanagedType.BStr)] string uRLPath, [MarshalAs(UnmanagedType.BStr)] string filePath, int bFileDelete);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(34)]
        int ZoomIn();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(35)]
        int ZoomOut();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(36)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CaptureToBase64();
        /// <summary>
        /// lpBuf crosses as a raw address. The caller must allocate the memory and keep it valid
        /// and unmoved for the whole call, for example from Marshal.AllocHGlobal or a pinned array.
        /// width, height and nLine are by reference, so values the control writes into them come
        /// back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(37)]
        int CaptureToBinary(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(38)]
        int SetBrightness(int briNum);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(39)]
        int SetExposure(int expNum);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
        int AutoExposure(int bExp);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(41)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetBrightnessRange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(42)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetExposureRange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(43)]
        int FrozenVideo(int bFrozen);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(44)]
        int StartRunEx(int devIndex, int resWidth, int resHeight, int runMode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(45)]
        void SetImageDPI(int ndpi);
        /// <summary>
        /// The interval is passed as a plain int with no unit or range applied on the managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(46)]
        int TimimgCapture(int bTimeCap, [MarshalAs(UnmanagedType.BStr)] string filePath, int intevialTime);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(47)]
        void Convert2PDF([MarshalAs(UnmanagedType.BStr)] string strNew, int mode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(48)]
        int AddPDFImageFile([MarshalAs(UnmanagedType.BStr)] string imagefile);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(49)]
        void DragVideo(int drag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(50)]
        void SetMarkPic([MarshalAs(UnmanagedType.BStr)] string filePath);
        /// <summary>
        /// This member has the same buffer and by-reference contract as CaptureToBinary but returns
        /// nothing, so the written values in width, height and nLine are the only result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(51)]
        void GetPreviewImg(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(52)]
        int SetPaperType(int type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(53)]
        int AdjustExposure();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(54)]
        void TrueSize();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(55)]
        void BestSize();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(56)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDevDisplayName(int index);
        /// <summary>
        /// This member adds bpp to the by-reference outputs of CaptureToBinary and also returns a
        /// BSTR. The string and the four ints are all results of one call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(57)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CaptureBinaryImg(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine, ref int bpp);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(58)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFileNameOnDirectory(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(59)]
        int GetDirectoryFileCount([MarshalAs(UnmanagedType.BStr)] string strDirPath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(60)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CaptureImageEx([MarshalAs(UnmanagedType.BStr)] string fileName);
        /// <summary>
        /// The float arguments cross as 4-byte floating-point values; a double at the call site is
        /// narrowed by the C# compiler only if cast explicitly.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(61)]
        int SetCurrentDevDPI(float xdpi, float ydpi);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(62)]
        int SetMarkString(int angel, int size, [MarshalAs(UnmanagedType.BStr)] string @string);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(63)]
        int SetTimeMark([MarshalAs(UnmanagedType.BStr)] string time, int size);
        /// <summary>
        /// All three values are by reference and are written by the control, so each is read after
        /// the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(64)]
        int GetLastImageInfoEx(ref int width, ref int height, ref int bpp);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(65)]
        int UploadFile([MarshalAs(UnmanagedType.BStr)] string filePath, int bFileDelete, [MarshalAs(UnmanagedType.BStr)] string ftpAdd, [MarshalAs(UnmanagedType.BStr)] string userName, [MarshalAs(UnmanagedType.BStr)] string userPsd, [MarshalAs(UnmanagedType.BStr)] string targetName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(66)]
        int GetLastImageInfo([MarshalAs(UnmanagedType.BStr)] string fileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(67)]
        int SetMarkStringEx(int angel, int size, [MarshalAs(UnmanagedType.BStr)] string @string, uint color, int fontIndex, int x, int y, int mode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(68)]
        int CombineTwoImage([MarshalAs(UnmanagedType.BStr)] string imageFileName, [MarshalAs(UnmanagedType.BStr)] string imageFileName1, [MarshalAs(UnmanagedType.BStr)] string imageFileName2, int type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(69)]
        int SetCusCropType(int type);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(70)]
        int AddFileToZip([MarshalAs(UnmanagedType.BStr)] string fileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(71)]
        int Convert2Zip([MarshalAs(UnmanagedType.BStr)] string strNew);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(72)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetDevSN(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(73)]
        int ShowDevSettingWindow();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(74)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Base64Encode([MarshalAs(UnmanagedType.BStr)] string strFileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(75)]
        int Base64Decode([MarshalAs(UnmanagedType.BStr)] string strFileDecode, [MarshalAs(UnmanagedType.BStr)] string strFileSaveFileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(76)]
        void OpenAutomaticExposure(int bIsOpenAE);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(77)]
        void SetCropMode(int bCropMode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(78)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCodeString();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(79)]
        int SetVideoParameter(int para1, int para2, int lvalue, int flag);
        /// <summary>
        /// Each call passes a single file name; any list built across calls lives inside the
        /// control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(80)]
        int AddFileToTiff([MarshalAs(UnmanagedType.BStr)] string fileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(81)]
        int ConvertToTiff([MarshalAs(UnmanagedType.BStr)] string strNew, int mode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(82)]
        void SetExposureLock(int bIsLock);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(83)]
        void SetDocumentTemplet(float left, float right, float top, float bottom);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(84)]
        int StartRunEx2(int devIndex, int resWidth, int resHeight, int runMode, int videoMode, int captureMode);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(85)]
        int GetVideoParameter(int para1, int para2, ref int min, ref int max, ref int lvalue, ref int ldefault, ref int flag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(86)]
        int CreateFile([MarshalAs(UnmanagedType.BStr)] string lpszFilePath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(87)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string UploadFile2([MarshalAs(UnmanagedType.BStr)] string strURL, [MarshalAs(UnmanagedType.BStr)] string strFileName);
        /// <summary>
        /// The window handle comes back as an int rather than an IntPtr, so it must be widened
        /// before use where a handle type is expected.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(88)]
        int GetHwnd();
    }
    /// <summary>
    /// COM's event interface for _DCmCaptureOcxEvents: adding a handler to one of these events on the
    /// control goes through _DCmCaptureOcxEvents_EventProvider, which advises a sink helper.
    /// </summary>
    [ComEventInterface(typeof(_DCmCaptureOcxEvents), typeof(_DCmCaptureOcxEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DCmCaptureOcxEvents_Event
    {
        /// <summary>
        /// Each event matches the dispinterface member of the same name and delegate type. A
        /// handler gets that member's arguments in the same order, such as the single file name
        /// string for this one.
        /// </summary>
        event _DCmCaptureOcxEvents_GetImageFileNameEventHandler GetImageFileName;
        event _DCmCaptureOcxEvents_FinishSeriesCaptureEventHandler FinishSeriesCapture;
        event _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler GetRButtonDownPoint;
        event _DCmCaptureOcxEvents_GetLButtonDownEventHandler GetLButtonDown;
        event _DCmCaptureOcxEvents_GetLButtonUpEventHandler GetLButtonUp;
        /// <summary>
        /// Mouse-move events can fire often, so handlers attached here run once for every call the
        /// control makes to DispId 6.
        /// </summary>
        event _DCmCaptureOcxEvents_GetMouseMoveEventHandler GetMouseMove;
        event _DCmCaptureOcxEvents_GetDoubleDownEventHandler GetDoubleDown;
        event _DCmCaptureOcxEvents_GetKeyDownEventHandler GetKeyDown;
    }
}
