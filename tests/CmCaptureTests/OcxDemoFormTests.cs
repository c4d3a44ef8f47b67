/*
 * Drives the demo form through its buttons, combo boxes, check boxes and sliders, and checks what
 * reaches the stub camera. That covers the device lists and ranges, the size, format and grey
 * level of photos, the recorded settings, the files under Ui.Img, series listings, Base64, upload
 * to a local HTTP listener and recording.
 */
extern alias stubs;

using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using stubs::CmCaptureOcxLib;
using Xunit;

namespace CmCaptureTests
{
    public class OcxDemoFormTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so each test gets its own form, and Dispose
        /// closes it.
        /// </summary>
        private readonly Form form = Ui.StartOcxDemoForm();

        public void Dispose()
        {
            form.Dispose();
        }

        [Fact]
        public void StartListsTheDevicesAndTheRunningDevicesResolutionsAndRanges()
        {
            Assert.Equal(new[] { "Document Camera A", "Document Camera B" }, Ui.Find<ComboBox>(form, "cmbEquipmentSel").Items.Cast<string>());
            ComboBox resolutions = Ui.Find<ComboBox>(form, "cmbResolutionSel");
            Assert.Equal(new[] { "640*480", "1024*768", "1600*1200" }, resolutions.Items.Cast<string>());
            Assert.Equal(0, resolutions.SelectedIndex);
            TrackBar brightness = Ui.Find<TrackBar>(form, "tbLightRegulation");
            // The stub reports ranges as "min|max", here "-64|64" for brightness and "-13|-1" for
            // exposure, and these become the slider limits.
            Assert.Equal(new[] { -64, 64 }, new[] { brightness.Minimum, brightness.Maximum });
            TrackBar exposure = Ui.Find<TrackBar>(form, "tbExposureRegulation");
            Assert.Equal(new[] { -13, -1 }, new[] { exposure.Minimum, exposure.Maximum });
        }

        [Fact]
        public void ChoosingADeviceListsItsResolutions()
        {
            Ui.Find<ComboBox>(form, "cmbEquipmentSel").SelectedIndex = 1;

            Assert.Equal(new[] { "320*240", "800*600", "1280*960" }, Ui.Find<ComboBox>(form, "cmbResolutionSel").Items.Cast<string>());
        }

        [Fact]
        public void PhotosAreRefusedWhileTheVideoIsOffAndTakenAgainOnceItIsOn()
        {
            Ui.Click(form, "btnVideoOff");
            Ui.Click(form, "btnTakePhoto");
            // With the video off the stub has no running device, so WriteFrame refuses and no file
            // appears.
            Assert.Empty(Directory.GetFiles(Ui.Img));

            Ui.Click(form, "btnVideoOn");
            Ui.Click(form, "btnTakePhoto");
            // The refused attempt still used the number 0, so this photo is named 1.bmp.
            using (Bitmap photo = Ui.Photo("1.bmp"))
            {
                // Video on starts the chosen device A again.
                Assert.Equal(new Size(640, 480), photo.Size);
            }
        }

        [Fact]
        public void ResolutionRotationFormatColourModeAndBrightnessShowInTheNextPhoto()
        {
            Ui.Find<ComboBox>(form, "cmbResolutionSel").SelectedIndex = 1;
            Ui.Find<ComboBox>(form, "cmbImageFormatStore").SelectedIndex = 3;
            Ui.Click(form, "btnRotateRight");
            Ui.Click(form, "btnTakePhoto");
            // Resolution 1 of device A is 1024*768. Turning right makes the rotation odd, so the
            // stub swaps the sides to 768x1024.
            using (Bitmap photo = Ui.Photo("0.png"))
            {
                Assert.Equal(ImageFormat.Png, photo.RawFormat);
                Assert.Equal(new Size(768, 1024), photo.Size);
                // The default brightness is (-64+64)/2 = 0, giving level (0+64)*255/128 = 127
                // after integer division.
                Assert.Equal(127, photo.GetPixel(0, 0).R);
            }

            Ui.Click(form, "btnRotateLeft");
            Ui.Find<ComboBox>(form, "cmbImageFormatSel").SelectedIndex = 2;
            Ui.Slide(form, "tbLightRegulation", 32);
            Ui.Click(form, "btnTakePhoto");
            using (Bitmap photo = Ui.Photo("1.png"))
            {
                // Turning left undoes the right turn, so the sides are back to 1024x768; the name
                // stays .png.
                Assert.Equal(new Size(1024, 768), photo.Size);
                // Brightness 32 of -64..64 is level 191, which black and white makes 255.
                Assert.Equal(Color.FromArgb(255, 255, 255).ToArgb(), photo.GetPixel(0, 0).ToArgb());
            }
        }

        [Fact]
        public void TheOtherSettingsReachTheControl()
        {
            CmCaptureOcx camera = Ui.Camera(form);
            // Settings keeps the last value each recording call got, keyed by the method's name.
            Func<string, object> setting = name => camera.Settings[name];

            Ui.Find<CheckBox>(form, "chkExposureAuto").Checked = true;
            Assert.Equal(1, setting("AutoExposure"));
            Assert.False(Ui.Find<TrackBar>(form, "tbExposureRegulation").Enabled);
            Ui.Find<CheckBox>(form, "chkExposureAuto").Checked = false;
            Ui.Slide(form, "tbExposureRegulation", -5);
            Assert.Equal(-5, setting("SetExposure"));

            Ui.Find<CheckBox>(form, "chkExposureIntelligence").Checked = true;
            Assert.Equal(1, setting("OpenAutomaticExposure"));
            Ui.Find<CheckBox>(form, "chkExposureIntelligence").Checked = false;
            Assert.Equal(0, setting("OpenAutomaticExposure"));

            Ui.Find<CheckBox>(form, "chkAutoCut").Checked = true;
            Assert.Equal(1, setting("AutoCrop"));
            Ui.Find<CheckBox>(form, "chkAutoCut").Checked = false;
            Assert.Equal(new object[] { 0, 0 }, new[] { setting("AutoCrop"), setting("OpenAutomaticExposure") });

            Ui.Find<CheckBox>(form, "chkManualCut").Checked = true;
            Ui.Find<CheckBox>(form, "chkImageNoiseReduct").Checked = true;
            Ui.Click(form, "btnFocus");
            Ui.Click(form, "btnImageAdjustment");
            // Buttons that only switch something on are stored by the stub as true, and check
            // boxes as the 1 they send.
            Assert.Equal(new object[] { 1, 1, true, true }, new[] { setting("CusCrop"), setting("SetDenoise"), setting("AutoFocus"), setting("ShowImageSettingWindow") });
        }

        [Fact]
        public void PhotosAreNumberedPreviewedZoomedAndDeleted()
        {
            // Before the first photo there is nothing to preview.
            Ui.Click(form, "btnPreView");
            Ui.Click(form, "btnTakePhoto");
            Ui.Find<ComboBox>(form, "cmbResolutionSel").SelectedIndex = 1;
            Ui.Click(form, "btnTakePhoto");
            // The resolution change between the photos makes 1.bmp 1024x768, while 0.bmp stays
            // 640x480.
            Assert.True(File.Exists(Ui.Img + "0.bmp"));

            Ui.Click(form, "btnPreView");
            Control camera = Ui.Camera(form);
            Assert.Equal(new Size(1024, 768), camera.BackgroundImage.Size);
            // ZoomIn multiplies the zoom by 1.25, so 1024x768 becomes 1280x960; ZoomOut divides it
            // back.
            Ui.Click(form, "btnAmplification");
            Assert.Equal(new Size(1280, 960), camera.BackgroundImage.Size);
            Ui.Click(form, "btnNarrow");
            Assert.Equal(new Size(1024, 768), camera.BackgroundImage.Size);

            Ui.Click(form, "btnDelPicture");
            // The delete removed the last photo, 1.bmp. A second delete finds no such file, and
            // the form says so.
            Assert.Equal(new[] { Ui.Img + "0.bmp" }, Directory.GetFiles(Ui.Img));
            Assert.Equal(new[] { "Illegal File Name!" }, Ui.Messages(() => Ui.Click(form, "btnDelPicture")));
        }

        [Fact]
        public void ContinuousShootingCapturesIntoTheFolderAndListsEachFile()
        {
            Ui.Click(form, "chkAutoShootContinue");
            // One series capture writes one file, named folder + "Ser" + count + extension by the
            // stub's CaptureInto.
            Assert.Single(Directory.GetFiles(Ui.Img));

            Ui.Click(form, "chkCountDownShootContinue");
            // Timer ticks arrive through the form's message loop, so the test waits in steps of
            // 100 ms until three files exist or ten seconds pass.
            for (DateTime end = DateTime.Now.AddSeconds(10); Directory.GetFiles(Ui.Img).Length < 3 && DateTime.Now < end;)
            {
                Ui.Wait(100);
            }
            Ui.Click(form, "btnVideoOff");
            // With the video off, later ticks have no device and write nothing, so the count stays
            // at three.
            string[] files = Directory.GetFiles(Ui.Img);
            Assert.Equal(3, files.Length);

            string[] messages = Ui.Messages(() => Ui.Click(form, "chkGetPictue")).ToArray();
            Assert.Equal(files.Length, messages.Length);
            // The listed names carry backslashes, which are turned into slashes to compare them
            // with the paths Directory.GetFiles returns.
            Assert.Equal(files.OrderBy(name => name), messages.Select(name => name.Replace('\\', '/')).OrderBy(name => name));
        }

        [Fact]
        public void Capture2Base64WritesTheDecodedFrameAndAppendsTheText()
        {
            Ui.Click(form, "btnCapture2Base64");

            byte[] frame = File.ReadAllBytes(Ui.Img + "1_1.jpg");
            // Base64Decode wrote the decoded bytes to 1_1.jpg, so encoding that file again must
            // give the text kept in 2.txt.
            Assert.Equal(Convert.ToBase64String(frame), File.ReadAllText(Ui.Img + "2.txt"));
            using (Bitmap photo = Ui.Photo("1_1.jpg"))
            {
                Assert.Equal(new Size(640, 480), photo.Size);
            }
        }

        [Fact]
        public void UploadSendsTheLastPhotoToTheUrlAndDeletesIt()
        {
            // Port 0 lets the system choose a free port. The listener is stopped at once so that
            // HttpListener can take that port.
            TcpListener free = new TcpListener(IPAddress.Loopback, 0);
            free.Start();
            string url = "http://127.0.0.1:" + ((IPEndPoint)free.LocalEndpoint).Port + "/";
            free.Stop();
            HttpListener server = new HttpListener();
            server.Prefixes.Add(url);
            server.Start();
            Task<string> received = Task.Run(() =>
            {
                HttpListenerContext context = server.GetContext();
                // Code page 28591 maps each byte to one char, so the multipart body and the
                // photo's bytes can be compared as text.
                string body = new StreamReader(context.Request.InputStream, Encoding.GetEncoding(28591)).ReadToEnd();
                context.Response.Close();
                return body;
            });
            Ui.Click(form, "btnTakePhoto");
            string photo = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(Ui.Img + "0.bmp"));

            Ui.Click(form, "btnFileUpLoad");
            // With the URL box still empty, the upload must not reach the server and the photo
            // must remain.
            Assert.False(received.Wait(300));
            Assert.True(File.Exists(Ui.Img + "0.bmp"));

            Ui.Find<TextBox>(form, "txtURLAddress").Text = url;
            Ui.Click(form, "btnFileUpLoad");
            Assert.True(received.Wait(5000));
            Assert.Contains(photo, received.Result);
            // After a successful upload with bFileDelete 1, UpdataFile deletes the file.
            Assert.False(File.Exists(Ui.Img + "0.bmp"));
            server.Close();
        }

        [Fact]
        public void RecordingMakesTheVideoFile()
        {
            Ui.Click(form, "btnTakeVideoStart");
            // A second start while recording is refused.
            Ui.Click(form, "btnTakeVideoStart");
            Ui.Click(form, "btnTakeVideoStop");

            // StartVideo only creates the file; the stub writes no frames into it.
            Assert.True(File.Exists(Ui.Img + "testVideo.avi"));
        }

        [Fact]
        public void SnBarcodeAndHandleShowTheControlsAnswers()
        {
            Ui.Find<ComboBox>(form, "cmbEquipmentSel").SelectedIndex = 1;
            // Device B's serial is DCB-0002. The stub's GetCodeString is always empty, and the
            // handle message is built from the camera's window handle.
            Assert.Equal(new[] { "DCB-0002" }, Ui.Messages(() => Ui.Click(form, "btnGetSNCode")));
            Assert.Equal(new[] { "" }, Ui.Messages(() => Ui.Click(form, "btnGetBarCode")));
            Assert.Equal(new[] { "Hwnd: " + Ui.Camera(form).Handle.ToInt32() }, Ui.Messages(() => Ui.Click(form, "btnGetHandle")));
        }
    }
}
