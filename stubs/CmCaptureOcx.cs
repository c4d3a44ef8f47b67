// Stand-in for the capture control and its document camera (a device, not rebuilt here): two
// simulated devices whose frame is one grey level taken from the brightness, written as BMP, JPG,
// TIF or PNG. It answers the licence check with -2 unless a test's own call has set Authorized, and
// refuses device work until Initial has succeeded. Members that no job calls throw
// NotSupportedException.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace CmCaptureOcxLib
{
    [Guid("3ca842c5-9b56-4329-a7ca-35ca77c7128d")]
    public class CmCaptureOcx : Control, _DCmCaptureOcx, IConnectionPointContainer, IConnectionPoint
    {
        private const int Error = -1;
        private static readonly ImageFormat[] Formats = { ImageFormat.Bmp, ImageFormat.Jpeg, ImageFormat.Tiff, ImageFormat.Png };
        private static readonly string[] Extensions = { ".bmp", ".jpg", ".tif", ".png" };

        /// <summary>
        /// Whether an authorized device is attached. Only a test's own call sets it.
        /// </summary>
        public static bool Authorized;

        /// <summary>
        /// The settings sent that do not change the frame, by method name.
        /// </summary>
        public readonly Dictionary<string, object> Settings = new Dictionary<string, object>();

        private readonly Device[] devices =
        {
            new Device("Document Camera A", "DCA-0001", new[] { "640*480", "1024*768", "1600*1200" }, -64, 64, -13, -1),
            new Device("Document Camera B", "DCB-0002", new[] { "320*240", "800*600", "1280*960" }, 0, 255, -10, 0),
        };
        private readonly Dictionary<int, _DCmCaptureOcxEvents> sinks = new Dictionary<int, _DCmCaptureOcxEvents>();
        private readonly List<string> series = new List<string>();
        private int nextCookie;
        private bool open;
        private int running = -1;
        private int rotation;
        private int colorMode;
        private int fileType;
        private Image preview;
        private float zoom = 1;
        private Timer timer;
        private FileStream video;

        private Device Running => devices[running];

        public int Initial()
        {
            if (!Authorized)
            {
                return -2;
            }
            open = true;
            return 0;
        }

        public int Destory()
        {
            TimimgCapture(0, null, 0);
            EndVideo();
            open = false;
            running = -1;
            ShowFrame();
            return 0;
        }

        public int StartRun(int bStartRun)
        {
            if (!open || bStartRun < 0 || bStartRun >= devices.Length)
            {
                return Error;
            }
            running = bStartRun;
            ShowFrame();
            return 0;
        }

        public int GetDevCount() => open ? devices.Length : 0;

        public string GetDevFriendName(int devIndex) => devices[devIndex].Name;

        public string GetDevSN(int index) => devices[index].SN;

        public int GetResolutionCount() => running < 0 ? 0 : Running.Resolutions.Length;

        public string GetResolution(int resIndex) => Running.Resolutions[resIndex];

        public int GetCurResolutionIndex() => running < 0 ? -1 : Running.ResolutionIndex;

        public int SetResolution(int resIndex)
        {
            if (running < 0 || resIndex < 0 || resIndex >= Running.Resolutions.Length)
            {
                return Error;
            }
            Running.ResolutionIndex = resIndex;
            ShowFrame();
            return 0;
        }

        public string GetBrightnessRange() => running < 0 ? "" : Running.MinBrightness + "|" + Running.MaxBrightness;

        public string GetExposureRange() => running < 0 ? "" : Running.MinExposure + "|" + Running.MaxExposure;

        public int SetBrightness(int briNum)
        {
            if (running < 0)
            {
                return Error;
            }
            Running.Brightness = briNum;
            ShowFrame();
            return 0;
        }

        public int RotateVideo(int rotIndex)
        {
            rotation = rotIndex;
            ShowFrame();
            return 0;
        }

        public int SetImageColorMode(int clrIndex)
        {
            colorMode = clrIndex;
            ShowFrame();
            return 0;
        }

        public int SetFileType(int fileIndex)
        {
            fileType = fileIndex;
            return 0;
        }

        public int AutoFocus() => Keep(nameof(AutoFocus), true);
        public int SetDenoise(int mode) => Keep(nameof(SetDenoise), mode);
        public int AutoCrop(int bAutoCrop) => Keep(nameof(AutoCrop), bAutoCrop);
        public int CusCrop(int bCusCrop) => Keep(nameof(CusCrop), bCusCrop);
        public int AutoExposure(int bExp) => Keep(nameof(AutoExposure), bExp);
        public void OpenAutomaticExposure(int bIsOpenAE) => Keep(nameof(OpenAutomaticExposure), bIsOpenAE);
        public int SetExposure(int expNum) => Keep(nameof(SetExposure), expNum);
        public void SetDocumentTemplet(float left, float right, float top, float bottom) => Keep(nameof(SetDocumentTemplet), new[] { left, right, top, bottom });
        public int ReadBarCode(int bReadBar) => Keep(nameof(ReadBarCode), bReadBar);
        public int ShowImageSettingWindow() => Keep(nameof(ShowImageSettingWindow), true);

        private int Keep(string name, object value)
        {
            Settings[name] = value;
            return 0;
        }

        /// <summary>
        /// The codes read while ReadBarCode is on: a frame of one grey level holds none.
        /// </summary>
        public string GetCodeString() => "";

        public int GetHwnd() => Handle.ToInt32();

        public int CaptureImage(string imgPath)
        {
            int nRet = WriteFrame(imgPath);
            if (nRet == 0)
            {
                Raise(s => s.GetImageFileName(imgPath));
            }
            return nRet;
        }

        public int SeriesCapture(int bSerCap, string filePath)
        {
            if (bSerCap != 1)
            {
                return 0;
            }
            int nRet = CaptureInto(filePath);
            if (nRet == 0)
            {
                Raise(s => s.FinishSeriesCapture());
            }
            return nRet;
        }

        public int TimimgCapture(int bTimeCap, string filePath, int intevialTime)
        {
            timer?.Dispose();
            timer = null;
            if (bTimeCap != 1)
            {
                return 0;
            }
            if (running < 0)
            {
                return Error;
            }
            timer = new Timer { Interval = intevialTime };
            timer.Tick += (sender, e) => CaptureInto(filePath);
            timer.Start();
            return 0;
        }

        public int GetSerImgFileCount() => series.Count;

        public string GetSerImgFileNameAt(int fileNameIndex) => series[fileNameIndex];

        public string CaptureToBase64() => running < 0 ? "" : Convert.ToBase64String(Encode());

        public int Base64Decode(string strFileDecode, string strFileSaveFileName)
        {
            File.WriteAllBytes(strFileSaveFileName, Convert.FromBase64String(strFileDecode));
            return 0;
        }

        public string Base64Encode(string strFileName) => Convert.ToBase64String(File.ReadAllBytes(strFileName));

        public int PreviewFile(string filePath)
        {
            try
            {
                using (FileStream stream = File.OpenRead(filePath))
                using (Image image = Image.FromStream(stream))
                {
                    preview = new Bitmap(image);
                }
            }
            catch (Exception)
            {
                return Error;
            }
            zoom = 1;
            ShowPreview();
            return 0;
        }

        public int ZoomIn()
        {
            zoom *= 1.25f;
            ShowPreview();
            return 0;
        }

        public int ZoomOut()
        {
            zoom /= 1.25f;
            ShowPreview();
            return 0;
        }

        public int DeleteFile(string filePath)
        {
            if (!Exists(filePath))
            {
                return Error;
            }
            Delete(filePath);
            return 0;
        }

        public int UpdataFile(string uRLPath, string filePath, int bFileDelete)
        {
            try
            {
                using (WebClient client = new WebClient())
                {
                    client.UploadFile(uRLPath, filePath);
                }
            }
            catch (Exception)
            {
                return Error;
            }
            if (bFileDelete == 1)
            {
                Delete(filePath);
            }
            return 0;
        }

        public int StartVideo(string videoPath, int bAudio)
        {
            if (running < 0 || video != null)
            {
                return Error;
            }
            video = new FileStream(videoPath, FileMode.Create);
            return 0;
        }

        public void EndVideo()
        {
            video?.Dispose();
            video = null;
        }

        private int WriteFrame(string path)
        {
            if (running < 0)
            {
                return Error;
            }
            // Doubled separators count as one, as the Windows file API reads them (OCXDemo's
            // D:\\123.bmp); MONO_IOMAP would keep them in the file's name.
            File.WriteAllBytes(path.Replace(@"\\", @"\"), Encode());
            return 0;
        }

        /// <summary>
        /// One frame into the folder under a new name, added to the series list.
        /// </summary>
        private int CaptureInto(string folder)
        {
            string path;
            for (int n = series.Count; Exists(path = folder + "Ser" + n + Extensions[fileType]); n++)
            {
            }
            int nRet = WriteFrame(path);
            if (nRet == 0)
            {
                series.Add(path);
                Raise(s => s.GetImageFileName(path));
            }
            return nRet;
        }

        // MONO_IOMAP maps the demos' Windows paths for streams alone, so files are found and
        // deleted through streams.
        private static bool Exists(string path)
        {
            try
            {
                File.OpenRead(path).Dispose();
                return true;
            }
            catch (IOException)
            {
                return false;
            }
        }

        private static void Delete(string path)
        {
            new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite | FileShare.Delete, 1, FileOptions.DeleteOnClose).Dispose();
        }

        private byte[] Encode()
        {
            using (Bitmap frame = Frame())
            using (MemoryStream stream = new MemoryStream())
            {
                frame.Save(stream, Formats[fileType]);
                return stream.ToArray();
            }
        }

        /// <summary>
        /// A frame of the running device's resolution, turned for rotations 1 and 3, of one grey
        /// level taken from the brightness within its range; black and white thresholds it.
        /// </summary>
        private Bitmap Frame()
        {
            Device device = Running;
            int[] size = device.Resolutions[device.ResolutionIndex].Split('*').Select(int.Parse).ToArray();
            int level = (device.Brightness - device.MinBrightness) * 255 / (device.MaxBrightness - device.MinBrightness);
            level = Math.Max(0, Math.Min(255, level));
            if (colorMode == 2)
            {
                level = level < 128 ? 0 : 255;
            }
            if (rotation % 2 == 1)
            {
                Array.Reverse(size);
            }
            Bitmap frame = new Bitmap(size[0], size[1], PixelFormat.Format24bppRgb);
            using (Graphics g = Graphics.FromImage(frame))
            {
                g.Clear(Color.FromArgb(level, level, level));
            }
            return frame;
        }

        private void ShowFrame()
        {
            BackgroundImageLayout = ImageLayout.Stretch;
            BackgroundImage = running < 0 ? null : Frame();
        }

        private void ShowPreview()
        {
            if (preview != null)
            {
                BackgroundImageLayout = ImageLayout.Center;
                BackgroundImage = new Bitmap(preview, (int)(preview.Width * zoom), (int)(preview.Height * zoom));
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button == MouseButtons.Right)
            {
                Raise(s => s.GetRButtonDownPoint(e.X, e.Y, 0));
            }
            else
            {
                Raise(s => s.GetLButtonDown(e.X, e.Y, 0));
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            Raise(s => s.GetLButtonUp(e.X, e.Y, 0));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            Raise(s => s.GetMouseMove(e.X, e.Y, 0));
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            Raise(s => s.GetDoubleDown(e.X, e.Y, 0));
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            Raise(s => s.GetKeyDown(e.KeyValue, 1, 0));
        }

        private void Raise(Action<_DCmCaptureOcxEvents> call)
        {
            foreach (_DCmCaptureOcxEvents sink in sinks.Values.ToList())
            {
                call(sink);
            }
        }

        // One connection point, for _DCmCaptureOcxEvents.
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(_DCmCaptureOcxEvents).GUID)
            {
                throw new COMException("No connection point for " + riid, unchecked((int)0x80040200));
            }
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            // Cookies count up from 1, and the sink is cast straight to the event interface. A
            // sink without that interface throws InvalidCastException here, whereas a COM
            // connection point is to fail Advise with CONNECT_E_CANNOTCONNECT.
            pdwCookie = ++nextCookie;
            sinks.Add(pdwCookie, (_DCmCaptureOcxEvents)pUnkSink);
        }

        /// <summary>
        /// A cookie that is not held is passed over silently, because Dictionary.Remove only
        /// returns false. IConnectionPoint.Unadvise is to fail with CONNECT_E_NOCONNECTION for such
        /// a cookie.
        /// </summary>
        public void Unadvise(int dwCookie) => sinks.Remove(dwCookie);

        /// <summary>
        /// A COM connection point container can enumerate its points, and a connection point can
        /// report its interface, its container and its connections. This stub throws
        /// NotSupportedException for all four.
        /// </summary>
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotSupportedException();
        public void GetConnectionInterface(out Guid pIID) => throw new NotSupportedException();
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotSupportedException();
        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotSupportedException();

        public int GetCodeCount() => throw new NotSupportedException();
        public int PauseVideo() => throw new NotSupportedException();
        public int DocumentEnhance(int isAutoProcess) => throw new NotSupportedException();
        public int TextRotate(int isRotate) => throw new NotSupportedException();
        public void AboutBox() => throw new NotSupportedException();
        public string HelloWorld(int __MIDL___DCmCaptureOcx0000, string __MIDL___DCmCaptureOcx0001) => throw new NotSupportedException();
        public int SetJpgQuanlity(int quaNum) => throw new NotSupportedException();
        public int CaptureToBinary(IntPtr lpBuf, ref int width, ref int height, ref int nLine) => throw new NotSupportedException();
        public int FrozenVideo(int bFrozen) => throw new NotSupportedException();
        public int StartRunEx(int devIndex, int resWidth, int resHeight, int runMode) => throw new NotSupportedException();
        public void SetImageDPI(int ndpi) => throw new NotSupportedException();
        public void Convert2PDF(string strNew, int mode) => throw new NotSupportedException();
        public int AddPDFImageFile(string imagefile) => throw new NotSupportedException();
        public void DragVideo(int drag) => throw new NotSupportedException();
        public void SetMarkPic(string filePath) => throw new NotSupportedException();
        public void GetPreviewImg(IntPtr lpBuf, ref int width, ref int height, ref int nLine) => throw new NotSupportedException();
        public int SetPaperType(int type) => throw new NotSupportedException();
        public int AdjustExposure() => throw new NotSupportedException();
        public void TrueSize() => throw new NotSupportedException();
        public void BestSize() => throw new NotSupportedException();
        public string GetDevDisplayName(int index) => throw new NotSupportedException();
        public string CaptureBinaryImg(IntPtr lpBuf, ref int width, ref int height, ref int nLine, ref int bpp) => throw new NotSupportedException();
        public string GetFileNameOnDirectory(int index) => throw new NotSupportedException();
        public int GetDirectoryFileCount(string strDirPath) => throw new NotSupportedException();
        public string CaptureImageEx(string fileName) => throw new NotSupportedException();
        public int SetCurrentDevDPI(float xdpi, float ydpi) => throw new NotSupportedException();
        public int SetMarkString(int angel, int size, string @string) => throw new NotSupportedException();
        public int SetTimeMark(string time, int size) => throw new NotSupportedException();
        public int GetLastImageInfoEx(ref int width, ref int height, ref int bpp) => throw new NotSupportedException();
        public int UploadFile(string filePath, int bFileDelete, string ftpAdd, string userName, string userPsd, string targetName) => throw new NotSupportedException();
        public int GetLastImageInfo(string fileName) => throw new NotSupportedException();
        public int SetMarkStringEx(int angel, int size, string @string, uint color, int fontIndex, int x, int y, int mode) => throw new NotSupportedException();
        public int CombineTwoImage(string imageFileName, string imageFileName1, string imageFileName2, int type) => throw new NotSupportedException();
        public int SetCusCropType(int type) => throw new NotSupportedException();
        public int AddFileToZip(string fileName) => throw new NotSupportedException();
        public int Convert2Zip(string strNew) => throw new NotSupportedException();
        public int ShowDevSettingWindow() => throw new NotSupportedException();
        public void SetCropMode(int bCropMode) => throw new NotSupportedException();
        public int SetVideoParameter(int para1, int para2, int lvalue, int flag) => throw new NotSupportedException();
        public int AddFileToTiff(string fileName) => throw new NotSupportedException();
        public int ConvertToTiff(string strNew, int mode) => throw new NotSupportedException();
        public void SetExposureLock(int bIsLock) => throw new NotSupportedException();
        public int StartRunEx2(int devIndex, int resWidth, int resHeight, int runMode, int videoMode, int captureMode) => throw new NotSupportedException();
        public int GetVideoParameter(int para1, int para2, ref int min, ref int max, ref int lvalue, ref int ldefault, ref int flag) => throw new NotSupportedException();
        public int CreateFile(string lpszFilePath) => throw new NotSupportedException();
        public string UploadFile2(string strURL, string strFileName) => throw new NotSupportedException();

        private class Device
        {
            public readonly string Name;
            public readonly string SN;
            public readonly string[] Resolutions;
            public readonly int MinBrightness;
            public readonly int MaxBrightness;
            public readonly int MinExposure;
            public readonly int MaxExposure;
            public int ResolutionIndex;
            public int Brightness;

            public Device(string name, string sn, string[] resolutions, int minBrightness, int maxBrightness, int minExposure, int maxExposure)
            {
                Name = name;
                SN = sn;
                Resolutions = resolutions;
                MinBrightness = minBrightness;
                MaxBrightness = maxBrightness;
                MinExposure = minExposure;
                MaxExposure = maxExposure;
                Brightness = (minBrightness + maxBrightness) / 2;
            }
        }
    }
}
