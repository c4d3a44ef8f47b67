/*
 * Drives a capture control (axCmCaptureOcx1) from a WinForms panel, where each handler forwards
 * one user action to one or a few control calls. Load checks for a device, starts it, then fills
 * the device, resolution and format lists; setting each list's SelectedIndex fires its handler, so
 * the same setup calls run as when the user picks an item. Four fields carry state between
 * handlers: devIndex is the running device, rotateState the rotation step, and strImgName the last
 * single photo, which preview, delete and upload all act on. Every output file goes under
 * filePath.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.IO;

namespace OcxDemoForm
{
    public partial class OcxDemoForm : Form
    {
        /// <summary>
        /// Index of the running device, taken from the device list. It starts at 0 and is also used
        /// by video-on and the serial-number lookup.
        /// </summary>
        private int devIndex;
        /// <summary>
        /// Full path of the last photo from btnTakePhoto_Click. It is empty at start and after a
        /// delete.
        /// </summary>
        private string strImgName = string.Empty;
        /// <summary>
        /// Rotation step passed to RotateVideo. The rotate handlers keep it within 0..3.
        /// </summary>
        private int rotateState;
        /// <summary>
        /// Gives each single photo a file name. It restarts at 0 on every launch, and numbers whose
        /// file is already in the folder are skipped.
        /// </summary>
        private int picIndex;
        /// <summary>
        /// Folder prefix for all output files. Names are concatenated straight onto it, so it must
        /// end with a backslash.
        /// </summary>
        private string filePath = string.Empty;

        public OcxDemoForm()
        {
            InitializeComponent();
            // Nothing here creates this folder.
            filePath = "D:\\Img\\";
            axCmCaptureOcx1.Visible = true;

        }

        private void OcxDemoForm_Load(object sender, EventArgs e)
        {
            int nRet = axCmCaptureOcx1.Initial();

            // Only -1 and -2 count as failure. The message is shown, then the process exits with
            // code 0 before any list is filled.
            if (nRet == -1 || nRet == -2)
            {
                MessageBox.Show("没有设备或没有授权设备");
                System.Environment.Exit(0);
            }

            axCmCaptureOcx1.StartRun(1);

            //填充设备复选框
            string temp = string.Empty;
            cmbEquipmentSel.Items.Clear();
            int count = axCmCaptureOcx1.GetDevCount();

            // Empty names are skipped. That means a list index equals the device index passed to
            // StartRun only when no name was skipped.
            for (int i = 0; i < count; i++)
            {

                temp = axCmCaptureOcx1.GetDevFriendName(i);

                if (!string.IsNullOrEmpty(temp))
                {
                    this.cmbEquipmentSel.Items.Add(temp);
                }
            }

            if (this.cmbEquipmentSel.Items.Count > 0)
            {

                // The list starts at -1, so assigning devIndex (0) fires
                // cmbEquipmentSel_SelectedIndexChanged. That handler restarts device 0 and fills
                // the resolution list, which this method then clears and fills again.
                this.cmbEquipmentSel.SelectedIndex = devIndex;

            }

            //获取所有分辨率
            temp = string.Empty;
            this.cmbResolutionSel.Items.Clear();
            count = axCmCaptureOcx1.GetResolutionCount();

            for (int i = 0; i < count; i++)
            {

                temp = axCmCaptureOcx1.GetResolution(i);

                if (!string.IsNullOrEmpty(temp))
                {
                    this.cmbResolutionSel.Items.Add(temp);
                }
            }

            // A negative index leaves the list unselected, so SetResolution is not called.
            int idx = axCmCaptureOcx1.GetCurResolutionIndex();
            if (idx >= 0)
                this.cmbResolutionSel.SelectedIndex = idx;

            // Selecting item 0 in each format list fires its handler, which sends mode 0 and file
            // type 0 to the control.
            if (this.cmbImageFormatSel.Items.Count > 0)
            {
                this.cmbImageFormatSel.SelectedIndex = 0;
            }

            if (this.cmbImageFormatStore.Items.Count > 0)
            {
                this.cmbImageFormatStore.SelectedIndex = 0;
            }

            //亮度范围
            string brightnessRange = axCmCaptureOcx1.GetBrightnessRange();

            if (!string.IsNullOrEmpty(brightnessRange))
            {
                // A range arrives as "min|max", for example "0|255", which gives the bar 0..255.
                // Any other number of parts leaves the bar's default range. A part that is not
                // numeric makes int.Parse throw.
                string[] brightnessarr = brightnessRange.Split('|');
                if (brightnessarr.Length == 2)
                {
                    tbLightRegulation.SetRange(int.Parse(brightnessarr[0]), int.Parse(brightnessarr[1]));
                }
            }

            //曝光范围
            string exposureRange = axCmCaptureOcx1.GetExposureRange();

            if (!string.IsNullOrEmpty(exposureRange))
            {

                string[] exposurearr = exposureRange.Split('|');

                if (exposurearr.Length == 2)
                {
                    tbExposureRegulation.SetRange(int.Parse(exposurearr[0]), int.Parse(exposurearr[1]));
                }
            }

            // The only handler that calls ReadBarCode belongs to this checkbox, and it is disabled
            // here.
            chkBarCodeDistinguish.Enabled = false;
            axCmCaptureOcx1.SetDocumentTemplet(50f, 100f, 50f, 100f);
            // SetRange has already moved Value into the new range. This sends that value, so the
            // device starts with the brightness the bar shows.
            axCmCaptureOcx1.SetBrightness(tbLightRegulation.Value);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;

        }


        private void cmbEquipmentSel_SelectedIndexChanged(object sender, EventArgs e)
        {
            string temp = string.Empty;
            devIndex = this.cmbEquipmentSel.SelectedIndex;

            axCmCaptureOcx1.StartRun(devIndex);

            this.cmbResolutionSel.Items.Clear();

            // Unlike Load, this loop keeps empty names, so list positions stay equal to the
            // indexes SetResolution receives.
            for (int i = 0; i < axCmCaptureOcx1.GetResolutionCount(); i++)
            {
                temp = axCmCaptureOcx1.GetResolution(i);
                this.cmbResolutionSel.Items.Add(temp);
            }

            int index = axCmCaptureOcx1.GetCurResolutionIndex();
            if (index >= 0)
                this.cmbResolutionSel.SelectedIndex = index;


        }

        private void cmbResolutionSel_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Clearing the list sets SelectedIndex to -1, which also fires this handler and passes
            // -1.
            axCmCaptureOcx1.SetResolution(this.cmbResolutionSel.SelectedIndex);
        }

        private void cmbImageFormatSel_SelectedIndexChanged(object sender, EventArgs e)
        {

            axCmCaptureOcx1.SetImageColorMode(this.cmbImageFormatSel.SelectedIndex);
        }

        private void btnVideoOff_Click(object sender, EventArgs e)
        {
            // The control stays stopped until btnVideoOn_Click runs Initial and StartRun again.
            axCmCaptureOcx1.Destory();
        }

        private void btnVideoOn_Click(object sender, EventArgs e)
        {
            // The return value is not checked here, unlike in Load.
            axCmCaptureOcx1.Initial();
            axCmCaptureOcx1.StartRun(devIndex);

            cmbResolutionSel.Items.Clear();
            String temp = String.Empty;
            for (int i = 0; i < axCmCaptureOcx1.GetResolutionCount(); i++)
            {

                temp = axCmCaptureOcx1.GetResolution(i);
                cmbResolutionSel.Items.Add(temp);

            }

            int index = axCmCaptureOcx1.GetCurResolutionIndex();
            if (index >= 0)
                this.cmbResolutionSel.SelectedIndex = index;
        }

        private void btnImageAdjustment_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.ShowImageSettingWindow();
        }

        private void btnRotateRight_Click(object sender, EventArgs e)
        {
            // Repeated clicks give 3, 2, 1, 0, 3… Rotate-left counts the other way, 1, 2, 3, 0…
            rotateState--;

            if (rotateState == -1)
                rotateState = 3;

            axCmCaptureOcx1.RotateVideo(rotateState);
        }

        private void btnRotateLeft_Click(object sender, EventArgs e)
        {
            rotateState++;

            if (rotateState == 4)
                rotateState = 0;

            axCmCaptureOcx1.RotateVideo(rotateState);
        }

        private void btnFocus_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.AutoFocus();
        }

        private void cmbImageFormatStore_SelectedIndexChanged(object sender, EventArgs e)
        {
            int selectIndex = cmbImageFormatStore.SelectedIndex;
            axCmCaptureOcx1.SetFileType(selectIndex);
        }

        private void chkAutoCut_CheckedChanged(object sender, EventArgs e)
        {
            if (chkAutoCut.Checked == true)
            {
                // Unchecking also sends OpenAutomaticExposure(0), the call chkExposureIntelligence
                // uses for its off state. That checkbox's Checked value is left as it is.
                axCmCaptureOcx1.AutoCrop(1);
            }
            else
            {
                axCmCaptureOcx1.AutoCrop(0);
                axCmCaptureOcx1.OpenAutomaticExposure(0);
            }
        }

        private void chkManualCut_CheckedChanged(object sender, EventArgs e)
        {
            if (chkManualCut.Checked == true)
            {
                axCmCaptureOcx1.CusCrop(1);
            }
            else
            {
                axCmCaptureOcx1.CusCrop(0);
            }
        }

        private void chkImageNoiseReduct_CheckedChanged(object sender, EventArgs e)
        {
            if (chkImageNoiseReduct.Checked == true)
            {
                axCmCaptureOcx1.SetDenoise(1);
            }
            else
            {
                axCmCaptureOcx1.SetDenoise(0);
            }
        }

        private void chkBarCodeDistinguish_CheckedChanged(object sender, EventArgs e)
        {
            if (chkBarCodeDistinguish.Checked == true)
            {
                axCmCaptureOcx1.ReadBarCode(1);
            }
            else
            {
                axCmCaptureOcx1.ReadBarCode(0);
            }
        }

        private void btnTakePhoto_Click(object sender, EventArgs e)
        {
            // The file type is sent again before every shot, so the saved format always matches
            // the list.
            int selectIndex = cmbImageFormatStore.SelectedIndex;
            axCmCaptureOcx1.SetFileType(selectIndex);

            // The name is the folder, the counter and the lower-cased format. For example, counter
            // 3 with "JPG" gives D:\Img\3.jpg; if that file exists, 4.jpg is tried next.
            while (File.Exists(strImgName = filePath + this.picIndex + "." + cmbImageFormatStore.SelectedItem.ToString().Trim().ToLower()))
            {
                picIndex++;
            }
            axCmCaptureOcx1.CaptureImage(strImgName);
            // Moves past the name just used, so the next shot does not check it again.
            picIndex++;
        }

        private void btnPreView_Click(object sender, EventArgs e)
        {
            // After a delete, or before any photo, this passes an empty string.
            axCmCaptureOcx1.PreviewFile(strImgName);
        }

        private void btnDelPicture_Click(object sender, EventArgs e)
        {
            if (string.IsNullOrEmpty(strImgName))
            {
                MessageBox.Show("Illegal File Name!");
                return;
            }

            axCmCaptureOcx1.DeleteFile(strImgName);
            // Clearing the name means a second delete shows the message instead of repeating the
            // call.
            strImgName = string.Empty;
        }

        private void chkAutoShootContinue_Click(object sender, EventArgs e)
        {
            // Series files are named by the control. Their names are read back through
            // GetSerImgFileNameAt, not through strImgName.
            axCmCaptureOcx1.SeriesCapture(1, filePath);
        }

        private void chkCountDownShootContinue_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.TimimgCapture(1, filePath, 1000);
        }

        private void chkGetPictue_Click(object sender, EventArgs e)
        {
            // Shows one message box per file name, in the control's order.
            int nCount = axCmCaptureOcx1.GetSerImgFileCount();

            for (int i = 0; i < nCount; i++)
            {
                MessageBox.Show(axCmCaptureOcx1.GetSerImgFileNameAt(i));
            }

        }



        private void btnCapture2Base64_Click(object sender, EventArgs e)
        {
            // The same capture goes out two ways: decoded to 1_1.jpg and stored as text in 2.txt.
            string base64 = axCmCaptureOcx1.CaptureToBase64();

            string fileName = filePath + "2.txt";

            // This call sits outside the try block, so only the file writing below is covered by
            // the catch.
            axCmCaptureOcx1.Base64Decode(base64, filePath + "1_1.jpg");

            try
            {
                // 创建文件流，然后向文件写入一个字符串
                FileStream fs = new FileStream(fileName, FileMode.Append);
                StreamWriter sw = new StreamWriter(fs);

                sw.Write(base64);
                sw.Flush();
                sw.Close();
                fs.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

        }

        private void btnFileUpLoad_Click(object sender, EventArgs e)
        {
            string urlAddress = txtURLAddress.Text;

            // An empty address skips the upload with no message. Only negative results are
            // reported as failures.
            if (!string.IsNullOrEmpty(urlAddress))
            {
                int nRet = axCmCaptureOcx1.UpdataFile(urlAddress, strImgName, 1);
                if (nRet < 0)
                {
                    MessageBox.Show("Upload Failed!");
                }
            }

        }

        private void btnTakeVideoStart_Click(object sender, EventArgs e)
        {
            // Every recording uses this same file name.
            axCmCaptureOcx1.StartVideo(filePath + "testVideo.avi", 1);
        }

        private void btnTakeVideoStop_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.EndVideo();
        }

        private void chkExposureIntelligence_CheckedChanged(object sender, EventArgs e)
        {
            if (chkExposureIntelligence.Checked == true)
            {
                axCmCaptureOcx1.OpenAutomaticExposure(1);
            }
            else
            {
                axCmCaptureOcx1.OpenAutomaticExposure(0);
            }
        }

        private void chkExposureAuto_CheckedChanged(object sender, EventArgs e)
        {
            if (chkExposureAuto.Checked == true)
            {
                axCmCaptureOcx1.AutoExposure(1);
            }
            else
            {
                axCmCaptureOcx1.AutoExposure(0);
            }

            // The manual exposure bar is disabled while automatic exposure is on.
            tbExposureRegulation.Enabled = !chkExposureAuto.Checked;

        }

        private void btnGetSNCode_Click(object sender, EventArgs e)
        {
            // The serial number is looked up with devIndex, the last device picked in the list.
            MessageBox.Show(axCmCaptureOcx1.GetDevSN(devIndex));
        }

        private void btnGetBarCode_Click(object sender, EventArgs e)
        {
            MessageBox.Show(axCmCaptureOcx1.GetCodeString());
        }

        private void btnAmplification_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.ZoomIn();
        }

        private void btnNarrow_Click(object sender, EventArgs e)
        {
            axCmCaptureOcx1.ZoomOut();
        }

        private void btnGetHandle_Click(object sender, EventArgs e)
        {
            // The returned value is widened to long only for display.
            long handle = axCmCaptureOcx1.GetHwnd();
            MessageBox.Show("Hwnd: " + handle);
        }

        private void tbLightRegulation_Scroll(object sender, EventArgs e)
        {
            axCmCaptureOcx1.SetBrightness(tbLightRegulation.Value);
        }

        private void tbExposureRegulation_Scroll(object sender, EventArgs e)
        {
            // Only fires while the bar is enabled, that is, while chkExposureAuto is unchecked.
            axCmCaptureOcx1.SetExposure(tbExposureRegulation.Value);
        }

    }
}
