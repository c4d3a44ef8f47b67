/*
 * Wraps a COM capture control in a Windows Forms AxHost so .NET code can place it on a form, call
 * its methods and receive its events. AxHost creates the native control from the class id.
 * AttachInterfaces then casts it to the typed interface stored in ocx, and CreateSink connects an
 * event multicaster to the control's event interface through a connection point. Each public
 * method checks ocx and forwards its arguments unchanged, returning whatever the control returns,
 * and none of them interprets codes, flags or strings. Events come back through the internal
 * RaiseOn methods, which hand them to the matching public event, and DetachSink disconnects the
 * connection point when AxHost tears the sink down.
 */
namespace AxCmCaptureOcxLib {

/// <summary>
/// DefaultEvent makes the forms designer wire GetImageFileName when the control is double-clicked.
/// DesignTimeVisible lets the control be shown at design time, and ClsidAttribute ties this wrapper
/// to the same class id the constructor passes to AxHost.
/// </summary>
[System.ComponentModel.DefaultEvent("GetImageFileName")]
[System.ComponentModel.DesignTimeVisible(true)]
[System.Windows.Forms.AxHost.ClsidAttribute("{3ca842c5-9b56-4329-a7ca-35ca77c7128d}")]
public class AxCmCaptureOcx : System.Windows.Forms.AxHost {
  /// <summary>
  /// Typed interface to the live control. It is null until AttachInterfaces succeeds, and every
  /// wrapper method below throws InvalidActiveXStateException while it is null instead of calling
  /// through.
  /// </summary>
  private CmCaptureOcxLib._DCmCaptureOcx ocx;
  
  /// <summary>
  /// Object handed to the connection point as the event receiver. It is built with a reference to
  /// this wrapper and kept in a field alongside the cookie for the life of the connection.
  /// </summary>
  private AxCmCaptureOcxEventMulticaster eventMulticaster;
  
  /// <summary>
  /// Handle to the event connection made in CreateSink. DetachSink needs it to disconnect, and it
  /// stays null if CreateSink failed.
  /// </summary>
  private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
  
  /// <summary>
  /// The string passed to the base constructor is the class id AxHost uses to create the native
  /// control, and it matches the ClsidAttribute above, so the two must be kept in agreement.
  /// </summary>
  public AxCmCaptureOcx() : 
      base("3ca842c5-9b56-4329-a7ca-35ca77c7128d") {
    // Registers AboutBox so AxHost's about-box request is routed to the control's own about box.
    // That call throws if the control has not been attached yet.
    SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
  }
  
  /// <summary>
  /// The events below are raised only through the internal RaiseOn methods near the end of the
  /// class. While no handler is attached, the matching RaiseOn call does nothing.
  /// </summary>
  public event _DCmCaptureOcxEvents_GetImageFileNameEventHandler GetImageFileName;
  
  /// <summary>
  /// FinishSeriesCapture uses plain EventHandler, so its handlers get no data beyond the sender,
  /// while the other events carry generated event-argument types.
  /// </summary>
  public event System.EventHandler FinishSeriesCapture;
  
  public event _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler GetRButtonDownPoint;
  
  public event _DCmCaptureOcxEvents_GetLButtonDownEventHandler GetLButtonDown;
  
  public event _DCmCaptureOcxEvents_GetLButtonUpEventHandler GetLButtonUp;
  
  public event _DCmCaptureOcxEvents_GetMouseMoveEventHandler GetMouseMove;
  
  public event _DCmCaptureOcxEvents_GetDoubleDownEventHandler GetDoubleDown;

  public event _DCmCaptureOcxEvents_GetKeyDownEventHandler GetKeyDown;

  /// <summary>
  /// Like every wrapper here, it checks ocx first. A call before AttachInterfaces, or after it
  /// failed, raises InvalidActiveXStateException naming the method; otherwise the control's int is
  /// returned unchanged.
  /// </summary>
  public virtual int GetCodeCount() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetCodeCount", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetCodeCount();
  }
  
  public virtual int PauseVideo() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("PauseVideo", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.PauseVideo();
  }
  
  /// <summary>
  /// isAutoProcess is an int, not a bool, and reaches the control as given. Which values it accepts
  /// is decided there, not here.
  /// </summary>
  public virtual int DocumentEnhance(int isAutoProcess) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("DocumentEnhance", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.DocumentEnhance(isAutoProcess);
  }
  
  public virtual int TextRotate(int isRotate) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("TextRotate", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.TextRotate(isRotate);
  }
  
  public virtual void AboutBox() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AboutBox", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.AboutBox();
  }
  
  /// <summary>
  /// The two parameters keep their names __MIDL___DCmCaptureOcx0000 and __MIDL___DCmCaptureOcx0001.
  /// They are passed through in order and the control's string result is returned as is.
  /// </summary>
  public virtual string HelloWorld(int __MIDL___DCmCaptureOcx0000, string __MIDL___DCmCaptureOcx0001) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("HelloWorld", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.HelloWorld(__MIDL___DCmCaptureOcx0000, __MIDL___DCmCaptureOcx0001);
  }
  
  /// <summary>
  /// bAutoCrop, like the other b-prefixed int arguments in this class, is forwarded without any
  /// conversion or range check.
  /// </summary>
  public virtual int AutoCrop(int bAutoCrop) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AutoCrop", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AutoCrop(bAutoCrop);
  }
  
  public virtual int AutoFocus() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AutoFocus", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AutoFocus();
  }
  
  /// <summary>
  /// imgPath is forwarded without validation; any rule about the path is enforced by the control,
  /// and the result is the control's int status.
  /// </summary>
  public virtual int CaptureImage(string imgPath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CaptureImage", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CaptureImage(imgPath);
  }
  
  public virtual int CusCrop(int bCusCrop) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CusCrop", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CusCrop(bCusCrop);
  }
  
  public virtual int DeleteFile(string filePath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("DeleteFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.DeleteFile(filePath);
  }
  
  /// <summary>
  /// Returns the control's int. Nothing in the wrapper resets ocx afterwards, so later calls still
  /// pass the null check and reach the control.
  /// </summary>
  public virtual int Destory() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Destory", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.Destory();
  }
  
  /// <summary>
  /// EndVideo returns nothing, so unlike StartVideo no status from the control reaches the caller.
  /// </summary>
  public virtual void EndVideo() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("EndVideo", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.EndVideo();
  }
  
  public virtual int GetCurResolutionIndex() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetCurResolutionIndex", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetCurResolutionIndex();
  }
  
  /// <summary>
  /// GetDevCount and GetDevFriendName form a count-then-index pair. The wrapper does no bounds
  /// check on devIndex, so an out-of-range index is left to the control.
  /// </summary>
  public virtual int GetDevCount() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetDevCount", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetDevCount();
  }
  
  public virtual string GetDevFriendName(int devIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetDevFriendName", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetDevFriendName(devIndex);
  }
  
  /// <summary>
  /// GetResolution, GetResolutionCount and SetResolution work by index, and the string returned
  /// here is passed back exactly as the control formats it.
  /// </summary>
  public virtual string GetResolution(int resIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetResolution", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetResolution(resIndex);
  }
  
  public virtual int GetResolutionCount() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetResolutionCount", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetResolutionCount();
  }
  
  /// <summary>
  /// GetSerImgFileCount and GetSerImgFileNameAt read a list held inside the control; fileNameIndex
  /// is not checked against the count here.
  /// </summary>
  public virtual int GetSerImgFileCount() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetSerImgFileCount", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetSerImgFileCount();
  }
  
  public virtual string GetSerImgFileNameAt(int fileNameIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetSerImgFileNameAt", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetSerImgFileNameAt(fileNameIndex);
  }
  
  /// <summary>
  /// Initial and the StartRun calls only forward. The wrapper keeps no record of whether they
  /// succeeded, so later calls are not blocked when they returned an error code.
  /// </summary>
  public virtual int Initial() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Initial", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.Initial();
  }
  
  public virtual int PreviewFile(string filePath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("PreviewFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.PreviewFile(filePath);
  }
  
  public virtual int ReadBarCode(int bReadBar) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ReadBarCode", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ReadBarCode(bReadBar);
  }
  
  public virtual int RotateVideo(int rotIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("RotateVideo", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.RotateVideo(rotIndex);
  }
  
  public virtual int SeriesCapture(int bSerCap, string filePath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SeriesCapture", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SeriesCapture(bSerCap, filePath);
  }
  
  public virtual int SetDenoise(int mode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetDenoise", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetDenoise(mode);
  }
  
  public virtual int SetFileType(int fileIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetFileType", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetFileType(fileIndex);
  }
  
  public virtual int SetImageColorMode(int clrIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetImageColorMode", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetImageColorMode(clrIndex);
  }
  
  /// <summary>
  /// quaNum is forwarded without clamping; any range for JPEG quality is enforced, if at all, by
  /// the control.
  /// </summary>
  public virtual int SetJpgQuanlity(int quaNum) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetJpgQuanlity", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetJpgQuanlity(quaNum);
  }
  
  public virtual int SetResolution(int resIndex) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetResolution", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetResolution(resIndex);
  }
  
  public virtual int ShowImageSettingWindow() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ShowImageSettingWindow", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ShowImageSettingWindow();
  }
  
  public virtual int StartRun(int bStartRun) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("StartRun", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.StartRun(bStartRun);
  }
  
  /// <summary>
  /// videoPath and bAudio go to the control in that order. The int result is the control's status
  /// and is not checked here.
  /// </summary>
  public virtual int StartVideo(string videoPath, int bAudio) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("StartVideo", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.StartVideo(videoPath, bAudio);
  }
  
  /// <summary>
  /// UpdataFile forwards uRLPath, filePath and bFileDelete unchanged; the wrapper neither opens the
  /// URL nor touches the file itself.
  /// </summary>
  public virtual int UpdataFile(string uRLPath, string filePath, int bFileDelete) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("UpdataFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.UpdataFile(uRLPath, filePath, bFileDelete);
  }
  
  public virtual int ZoomIn() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ZoomIn", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ZoomIn();
  }
  
  public virtual int ZoomOut() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ZoomOut", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ZoomOut();
  }
  
  /// <summary>
  /// The Base64 text is produced entirely by the control, and this wrapper only returns the string
  /// it gets.
  /// </summary>
  public virtual string CaptureToBase64() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CaptureToBase64", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CaptureToBase64();
  }
  
  /// <summary>
  /// lpBuf is a raw pointer passed through with no size check. The caller must allocate a buffer
  /// that fits the frame. width, height and nLine go to the control by reference and come back as
  /// the control sets them.
  /// </summary>
  public virtual int CaptureToBinary(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CaptureToBinary", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CaptureToBinary(lpBuf, ref width, ref height, ref nLine);
  }
  
  public virtual int SetBrightness(int briNum) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetBrightness", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetBrightness(briNum);
  }
  
  public virtual int SetExposure(int expNum) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetExposure", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetExposure(expNum);
  }
  
  public virtual int AutoExposure(int bExp) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AutoExposure", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AutoExposure(bExp);
  }
  
  /// <summary>
  /// GetBrightnessRange and GetExposureRange return the range as a string in the control's own
  /// format. Callers must parse it themselves before passing values to SetBrightness or
  /// SetExposure.
  /// </summary>
  public virtual string GetBrightnessRange() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetBrightnessRange", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetBrightnessRange();
  }

  public virtual string GetExposureRange() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetExposureRange", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetExposureRange();
  }
  
  public virtual int FrozenVideo(int bFrozen) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("FrozenVideo", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.FrozenVideo(bFrozen);
  }
  
  /// <summary>
  /// StartRunEx passes devIndex, resWidth, resHeight and runMode as plain ints. StartRunEx2 further
  /// down adds videoMode and captureMode after the same leading arguments.
  /// </summary>
  public virtual int StartRunEx(int devIndex, int resWidth, int resHeight, int runMode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("StartRunEx", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.StartRunEx(devIndex, resWidth, resHeight, runMode);
  }
  
  public virtual void SetImageDPI(int ndpi) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetImageDPI", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.SetImageDPI(ndpi);
  }
  
  /// <summary>
  /// intevialTime is forwarded as an int with no unit conversion; the unit it is read in is set by
  /// the control.
  /// </summary>
  public virtual int TimimgCapture(int bTimeCap, string filePath, int intevialTime) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("TimimgCapture", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.TimimgCapture(bTimeCap, filePath, intevialTime);
  }
  
  /// <summary>
  /// AddPDFImageFile takes one file per call and Convert2PDF takes only the output name and mode,
  /// so the list of files lives inside the control between calls.
  /// </summary>
  public virtual void Convert2PDF(string strNew, int mode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Convert2PDF", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.Convert2PDF(strNew, mode);
  }
  
  public virtual int AddPDFImageFile(string imagefile) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AddPDFImageFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AddPDFImageFile(imagefile);
  }
  
  public virtual void DragVideo(int drag) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("DragVideo", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.DragVideo(drag);
  }
  
  public virtual void SetMarkPic(string filePath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetMarkPic", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.SetMarkPic(filePath);
  }
  
  /// <summary>
  /// Same calling pattern as CaptureToBinary: lpBuf goes through unchecked and must be large
  /// enough, and width, height and nLine come back as the control sets them. This variant returns
  /// nothing, so there is no status to test.
  /// </summary>
  public virtual void GetPreviewImg(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetPreviewImg", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.GetPreviewImg(lpBuf, ref width, ref height, ref nLine);
  }
  
  public virtual int SetPaperType(int type) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetPaperType", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetPaperType(type);
  }
  
  public virtual int AdjustExposure() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AdjustExposure", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AdjustExposure();
  }
  
  public virtual void TrueSize() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("TrueSize", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.TrueSize();
  }
  
  public virtual void BestSize() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("BestSize", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.BestSize();
  }
  
  public virtual string GetDevDisplayName(int index) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetDevDisplayName", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetDevDisplayName(index);
  }
  
  /// <summary>
  /// Adds bpp to the by-reference outputs and returns a string rather than an int status. lpBuf is
  /// still passed through without any size check.
  /// </summary>
  public virtual string CaptureBinaryImg(System.IntPtr lpBuf, ref int width, ref int height, ref int nLine, ref int bpp) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CaptureBinaryImg", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CaptureBinaryImg(lpBuf, ref width, ref height, ref nLine, ref bpp);
  }
  
  /// <summary>
  /// Takes only an index, with no directory path, so it depends on state the control keeps.
  /// GetDirectoryFileCount is the call here that takes a directory path.
  /// </summary>
  public virtual string GetFileNameOnDirectory(int index) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetFileNameOnDirectory", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetFileNameOnDirectory(index);
  }
  
  public virtual int GetDirectoryFileCount(string strDirPath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetDirectoryFileCount", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetDirectoryFileCount(strDirPath);
  }
  
  public virtual string CaptureImageEx(string fileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CaptureImageEx", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CaptureImageEx(fileName);
  }
  
  /// <summary>
  /// xdpi and ydpi are floats forwarded as given, unlike SetImageDPI, which takes a single int.
  /// </summary>
  public virtual int SetCurrentDevDPI(float xdpi, float ydpi) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetCurrentDevDPI", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetCurrentDevDPI(xdpi, ydpi);
  }
  
  public virtual int SetMarkString(int angel, int size, string @string) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetMarkString", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetMarkString(angel, size, @string);
  }
  
  public virtual int SetTimeMark(string time, int size) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetTimeMark", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetTimeMark(time, size);
  }
  
  /// <summary>
  /// width, height and bpp are passed by reference and hold whatever the control writes. The
  /// caller's initial values also reach the control.
  /// </summary>
  public virtual int GetLastImageInfoEx(ref int width, ref int height, ref int bpp) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetLastImageInfoEx", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetLastImageInfoEx(ref width, ref height, ref bpp);
  }
  
  /// <summary>
  /// All six arguments, including userName and userPsd, are passed as plain strings straight to the
  /// control; the wrapper neither stores nor changes them.
  /// </summary>
  public virtual int UploadFile(string filePath, int bFileDelete, string ftpAdd, string userName, string userPsd, string targetName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("UploadFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.UploadFile(filePath, bFileDelete, ftpAdd, userName, userPsd, targetName);
  }
  
  public virtual int GetLastImageInfo(string fileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetLastImageInfo", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetLastImageInfo(fileName);
  }
  
  /// <summary>
  /// color is a uint passed bit for bit. All eight arguments are forwarded in declaration order, so
  /// reordering parameters here would silently swap values at the control.
  /// </summary>
  public virtual int SetMarkStringEx(int angel, int size, string @string, uint color, int fontIndex, int x, int y, int mode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetMarkStringEx", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetMarkStringEx(angel, size, @string, color, fontIndex, x, y, mode);
  }
  
  public virtual int CombineTwoImage(string imageFileName, string imageFileName1, string imageFileName2, int type) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CombineTwoImage", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CombineTwoImage(imageFileName, imageFileName1, imageFileName2, type);
  }
  
  public virtual int SetCusCropType(int type) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetCusCropType", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetCusCropType(type);
  }
  
  /// <summary>
  /// AddFileToZip and Convert2Zip follow the same add-then-convert pattern as the PDF and TIFF
  /// calls, with the file list kept in the control.
  /// </summary>
  public virtual int AddFileToZip(string fileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AddFileToZip", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AddFileToZip(fileName);
  }
  
  public virtual int Convert2Zip(string strNew) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Convert2Zip", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.Convert2Zip(strNew);
  }
  
  public virtual string GetDevSN(int index) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetDevSN", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetDevSN(index);
  }
  
  public virtual int ShowDevSettingWindow() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ShowDevSettingWindow", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ShowDevSettingWindow();
  }
  
  public virtual string Base64Encode(string strFileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Base64Encode", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.Base64Encode(strFileName);
  }
  
  public virtual int Base64Decode(string strFileDecode, string strFileSaveFileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("Base64Decode", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.Base64Decode(strFileDecode, strFileSaveFileName);
  }
  
  public virtual void OpenAutomaticExposure(int bIsOpenAE) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("OpenAutomaticExposure", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.OpenAutomaticExposure(bIsOpenAE);
  }
  
  public virtual void SetCropMode(int bCropMode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetCropMode", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.SetCropMode(bCropMode);
  }
  
  public virtual string GetCodeString() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetCodeString", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetCodeString();
  }
  
  /// <summary>
  /// para1, para2, lvalue and flag are opaque ints forwarded in order. GetVideoParameter below
  /// takes the same para1 and para2 pair to read back min, max, lvalue, ldefault and flag.
  /// </summary>
  public virtual int SetVideoParameter(int para1, int para2, int lvalue, int flag) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetVideoParameter", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.SetVideoParameter(para1, para2, lvalue, flag);
  }
  
  public virtual int AddFileToTiff(string fileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("AddFileToTiff", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.AddFileToTiff(fileName);
  }
  
  public virtual int ConvertToTiff(string strNew, int mode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("ConvertToTiff", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.ConvertToTiff(strNew, mode);
  }
  
  public virtual void SetExposureLock(int bIsLock) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetExposureLock", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.SetExposureLock(bIsLock);
  }
  
  /// <summary>
  /// The order is left, right, top, bottom, not left, top, right, bottom. Callers must match it,
  /// since all four are floats and a swap would still compile.
  /// </summary>
  public virtual void SetDocumentTemplet(float left, float right, float top, float bottom) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("SetDocumentTemplet", ActiveXInvokeKind.MethodInvoke);
    }
    ocx.SetDocumentTemplet(left, right, top, bottom);
  }
  
  public virtual int StartRunEx2(int devIndex, int resWidth, int resHeight, int runMode, int videoMode, int captureMode) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("StartRunEx2", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.StartRunEx2(devIndex, resWidth, resHeight, runMode, videoMode, captureMode);
  }
  
  /// <summary>
  /// The five ref ints after the two selectors are filled in by the control. The wrapper returns
  /// its int status and does not check that min is at most max.
  /// </summary>
  public virtual int GetVideoParameter(int para1, int para2, ref int min, ref int max, ref int lvalue, ref int ldefault, ref int flag) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetVideoParameter", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetVideoParameter(para1, para2, ref min, ref max, ref lvalue, ref ldefault, ref flag);
  }
  
  /// <summary>
  /// CreateFile here is the control's method, not the Win32 or System.IO call of a similar name. It
  /// forwards lpszFilePath and returns the control's int.
  /// </summary>
  public virtual int CreateFile(string lpszFilePath) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("CreateFile", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.CreateFile(lpszFilePath);
  }
  
  /// <summary>
  /// Unlike UploadFile, this returns a string from the control rather than an int status.
  /// </summary>
  public virtual string UploadFile2(string strURL, string strFileName) {
    if (ocx == null) {
      throw new InvalidActiveXStateException("UploadFile2", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.UploadFile2(strURL, strFileName);
  }
  
  /// <summary>
  /// The window handle comes back as an int, exactly as the control's interface declares it.
  /// </summary>
  public virtual int GetHwnd() {
    if (ocx == null) {
      throw new InvalidActiveXStateException("GetHwnd", ActiveXInvokeKind.MethodInvoke);
    }
    return ocx.GetHwnd();
  }
  
  /// <summary>
  /// AxHost calls this to hook events. It passes ocx as the event source, so it relies on
  /// AttachInterfaces having set ocx first. Any exception, such as a null ocx or a control without
  /// the event interface, is caught and discarded, leaving methods callable but no events raised.
  /// </summary>
  protected override void CreateSink() {
    try {
      eventMulticaster = new AxCmCaptureOcxEventMulticaster(this);
      cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(CmCaptureOcxLib._DCmCaptureOcxEvents));
    }
    catch (System.Exception ) {
    }
  }
  
  /// <summary>
  /// Disconnects the connection point made in CreateSink. If CreateSink failed, cookie is null and
  /// the resulting exception is caught as well, so teardown goes on.
  /// </summary>
  protected override void DetachSink() {
    try {
      cookie.Disconnect();
    }
    catch (System.Exception ) {
    }
  }
  
  /// <summary>
  /// Casts the object AxHost created to the typed interface. If the cast fails, the exception is
  /// discarded and ocx stays null, which is what makes every wrapper method throw
  /// InvalidActiveXStateException.
  /// </summary>
  protected override void AttachInterfaces() {
    try {
      ocx = ((CmCaptureOcxLib._DCmCaptureOcx)(this.GetOcx()));
    }
    catch (System.Exception ) {
    }
  }
  
  /// <summary>
  /// Forwards the sender and event object to GetImageFileName subscribers; the null check makes the
  /// call a no-op when nobody subscribed.
  /// </summary>
  internal void RaiseOnGetImageFileName(object sender, _DCmCaptureOcxEvents_GetImageFileNameEvent e) {
    if ((this.GetImageFileName != null)) {
      this.GetImageFileName(sender, e);
    }
  }
  
  /// <summary>
  /// Same pattern with plain EventArgs, matching the EventHandler type of FinishSeriesCapture.
  /// </summary>
  internal void RaiseOnFinishSeriesCapture(object sender, System.EventArgs e) {
    if ((this.FinishSeriesCapture != null)) {
      this.FinishSeriesCapture(sender, e);
    }
  }
  
  internal void RaiseOnGetRButtonDownPoint(object sender, _DCmCaptureOcxEvents_GetRButtonDownPointEvent e) {
    if ((this.GetRButtonDownPoint != null)) {
      this.GetRButtonDownPoint(sender, e);
    }
  }
  
  internal void RaiseOnGetLButtonDown(object sender, _DCmCaptureOcxEvents_GetLButtonDownEvent e) {
    if ((this.GetLButtonDown != null)) {
      this.GetLButtonDown(sender, e);
    }
  }
  
  internal void RaiseOnGetLButtonUp(object sender, _DCmCaptureOcxEvents_GetLButtonUpEvent e) {
    if ((this.GetLButtonUp != null)) {
      this.GetLButtonUp(sender, e);
    }
  }
  
  internal void RaiseOnGetMouseMove(object sender, _DCmCaptureOcxEvents_GetMouseMoveEvent e) {
    if ((this.GetMouseMove != null)) {
      this.GetMouseMove(sender, e);
    }
  }
  
  internal void RaiseOnGetDoubleDown(object sender, _DCmCaptureOcxEvents_GetDoubleDownEvent e) {
    if ((this.GetDoubleDown != null)) {
      this.GetDoubleDown(sender, e);
    }
  }
  
  /// <summary>
  /// Last of the RaiseOn forwarders. Each passes sender through unchanged, so handlers see whatever
  /// sender the caller supplied, not necessarily this wrapper.
  /// </summary>
  internal void RaiseOnGetKeyDown(object sender, _DCmCaptureOcxEvents_GetKeyDownEvent e) {
    if ((this.GetKeyDown != null)) {
      this.GetKeyDown(sender, e);
    }
  }
}

}
