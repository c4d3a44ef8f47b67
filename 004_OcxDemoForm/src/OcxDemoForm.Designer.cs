namespace OcxDemoForm
{
    partial class OcxDemoForm
    {
        /// <summary>
        /// 必需的设计器变量。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 清理所有正在使用的资源。
        /// </summary>
        /// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows 窗体设计器生成的代码

        /// <summary>
        /// 设计器支持所需的方法 - 不要
        /// 使用代码编辑器修改此方法的内容。
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OcxDemoForm));
            this.grpVideoOper = new System.Windows.Forms.GroupBox();
            this.btnFocus = new System.Windows.Forms.Button();
            this.btnImageAdjustment = new System.Windows.Forms.Button();
            this.btnRotateLeft = new System.Windows.Forms.Button();
            this.btnRotateRight = new System.Windows.Forms.Button();
            this.btnVideoOn = new System.Windows.Forms.Button();
            this.btnVideoOff = new System.Windows.Forms.Button();
            this.cmbImageFormatSel = new System.Windows.Forms.ComboBox();
            this.cmbResolutionSel = new System.Windows.Forms.ComboBox();
            this.cmbEquipmentSel = new System.Windows.Forms.ComboBox();
            this.lblImageFormatSel = new System.Windows.Forms.Label();
            this.lblResolutionSel = new System.Windows.Forms.Label();
            this.lblEquipmentSel = new System.Windows.Forms.Label();
            this.grpImageOper = new System.Windows.Forms.GroupBox();
            this.chkGetPictue = new System.Windows.Forms.Button();
            this.chkBarCodeDistinguish = new System.Windows.Forms.CheckBox();
            this.btnDelPicture = new System.Windows.Forms.Button();
            this.chkImageNoiseReduct = new System.Windows.Forms.CheckBox();
            this.chkCountDownShootContinue = new System.Windows.Forms.Button();
            this.chkAutoShootContinue = new System.Windows.Forms.Button();
            this.chkManualCut = new System.Windows.Forms.CheckBox();
            this.btnPreView = new System.Windows.Forms.Button();
            this.chkAutoCut = new System.Windows.Forms.CheckBox();
            this.btnTakePhoto = new System.Windows.Forms.Button();
            this.lblImageFormatStore = new System.Windows.Forms.Label();
            this.cmbImageFormatStore = new System.Windows.Forms.ComboBox();
            this.grpFileOper = new System.Windows.Forms.GroupBox();
            this.txtURLAddress = new System.Windows.Forms.TextBox();
            this.lblURLAddress = new System.Windows.Forms.Label();
            this.btnFileUpLoad = new System.Windows.Forms.Button();
            this.btnCapture2Base64 = new System.Windows.Forms.Button();
            this.grpTakeVideoOper = new System.Windows.Forms.GroupBox();
            this.btnTakeVideoStart = new System.Windows.Forms.Button();
            this.btnTakeVideoStop = new System.Windows.Forms.Button();
            this.chkExposureIntelligence = new System.Windows.Forms.CheckBox();
            this.btnGetBarCode = new System.Windows.Forms.Button();
            this.btnGetSNCode = new System.Windows.Forms.Button();
            this.btnGetHandle = new System.Windows.Forms.Button();
            this.btnAmplification = new System.Windows.Forms.Button();
            this.btnNarrow = new System.Windows.Forms.Button();
            this.tbLightRegulation = new System.Windows.Forms.TrackBar();
            this.lblLightRegulation = new System.Windows.Forms.Label();
            this.tbExposureRegulation = new System.Windows.Forms.TrackBar();
            this.lblExposureRegulation = new System.Windows.Forms.Label();
            this.chkExposureAuto = new System.Windows.Forms.CheckBox();
            this.axCmCaptureOcx1 = new AxCmCaptureOcxLib.AxCmCaptureOcx();
            this.grpVideoOper.SuspendLayout();
            this.grpImageOper.SuspendLayout();
            this.grpFileOper.SuspendLayout();
            this.grpTakeVideoOper.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbLightRegulation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbExposureRegulation)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axCmCaptureOcx1)).BeginInit();
            this.SuspendLayout();
            // 
            // grpVideoOper
            // 
            this.grpVideoOper.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpVideoOper.Controls.Add(this.btnFocus);
            this.grpVideoOper.Controls.Add(this.btnImageAdjustment);
            this.grpVideoOper.Controls.Add(this.btnRotateLeft);
            this.grpVideoOper.Controls.Add(this.btnRotateRight);
            this.grpVideoOper.Controls.Add(this.btnVideoOn);
            this.grpVideoOper.Controls.Add(this.btnVideoOff);
            this.grpVideoOper.Controls.Add(this.cmbImageFormatSel);
            this.grpVideoOper.Controls.Add(this.cmbResolutionSel);
            this.grpVideoOper.Controls.Add(this.cmbEquipmentSel);
            this.grpVideoOper.Controls.Add(this.lblImageFormatSel);
            this.grpVideoOper.Controls.Add(this.lblResolutionSel);
            this.grpVideoOper.Controls.Add(this.lblEquipmentSel);
            this.grpVideoOper.Location = new System.Drawing.Point(590, 15);
            this.grpVideoOper.Name = "grpVideoOper";
            this.grpVideoOper.Size = new System.Drawing.Size(228, 155);
            this.grpVideoOper.TabIndex = 1;
            this.grpVideoOper.TabStop = false;
            this.grpVideoOper.Text = "视频操作";
            // 
            // btnFocus
            // 
            this.btnFocus.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnFocus.Location = new System.Drawing.Point(160, 126);
            this.btnFocus.Name = "btnFocus";
            this.btnFocus.Size = new System.Drawing.Size(65, 23);
            this.btnFocus.TabIndex = 2;
            this.btnFocus.Text = "对焦";
            this.btnFocus.UseVisualStyleBackColor = true;
            this.btnFocus.Click += new System.EventHandler(this.btnFocus_Click);
            // 
            // btnImageAdjustment
            // 
            this.btnImageAdjustment.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnImageAdjustment.Location = new System.Drawing.Point(160, 101);
            this.btnImageAdjustment.Name = "btnImageAdjustment";
            this.btnImageAdjustment.Size = new System.Drawing.Size(65, 23);
            this.btnImageAdjustment.TabIndex = 2;
            this.btnImageAdjustment.Text = "图像调整";
            this.btnImageAdjustment.UseVisualStyleBackColor = true;
            this.btnImageAdjustment.Click += new System.EventHandler(this.btnImageAdjustment_Click);
            // 
            // btnRotateLeft
            // 
            this.btnRotateLeft.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRotateLeft.Location = new System.Drawing.Point(9, 126);
            this.btnRotateLeft.Name = "btnRotateLeft";
            this.btnRotateLeft.Size = new System.Drawing.Size(68, 23);
            this.btnRotateLeft.TabIndex = 2;
            this.btnRotateLeft.Text = "左旋";
            this.btnRotateLeft.UseVisualStyleBackColor = true;
            this.btnRotateLeft.Click += new System.EventHandler(this.btnRotateLeft_Click);
            // 
            // btnRotateRight
            // 
            this.btnRotateRight.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRotateRight.Location = new System.Drawing.Point(89, 126);
            this.btnRotateRight.Name = "btnRotateRight";
            this.btnRotateRight.Size = new System.Drawing.Size(63, 23);
            this.btnRotateRight.TabIndex = 2;
            this.btnRotateRight.Text = "右旋";
            this.btnRotateRight.UseVisualStyleBackColor = true;
            this.btnRotateRight.Click += new System.EventHandler(this.btnRotateRight_Click);
            // 
            // btnVideoOn
            // 
            this.btnVideoOn.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnVideoOn.Location = new System.Drawing.Point(89, 101);
            this.btnVideoOn.Name = "btnVideoOn";
            this.btnVideoOn.Size = new System.Drawing.Size(63, 23);
            this.btnVideoOn.TabIndex = 2;
            this.btnVideoOn.Text = "开启视频";
            this.btnVideoOn.UseVisualStyleBackColor = true;
            this.btnVideoOn.Click += new System.EventHandler(this.btnVideoOn_Click);
            // 
            // btnVideoOff
            // 
            this.btnVideoOff.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnVideoOff.Location = new System.Drawing.Point(8, 101);
            this.btnVideoOff.Name = "btnVideoOff";
            this.btnVideoOff.Size = new System.Drawing.Size(69, 23);
            this.btnVideoOff.TabIndex = 2;
            this.btnVideoOff.Text = "关闭视频";
            this.btnVideoOff.UseVisualStyleBackColor = true;
            this.btnVideoOff.Click += new System.EventHandler(this.btnVideoOff_Click);
            // 
            // cmbImageFormatSel
            // 
            this.cmbImageFormatSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbImageFormatSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbImageFormatSel.FormattingEnabled = true;
            this.cmbImageFormatSel.Items.AddRange(new object[] {
            "彩色",
            "灰度",
            "黑白",
            "印章",
            "签名"});
            this.cmbImageFormatSel.Location = new System.Drawing.Point(124, 75);
            this.cmbImageFormatSel.Name = "cmbImageFormatSel";
            this.cmbImageFormatSel.Size = new System.Drawing.Size(101, 20);
            this.cmbImageFormatSel.TabIndex = 1;
            this.cmbImageFormatSel.SelectedIndexChanged += new System.EventHandler(this.cmbImageFormatSel_SelectedIndexChanged);
            // 
            // cmbResolutionSel
            // 
            this.cmbResolutionSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbResolutionSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbResolutionSel.FormattingEnabled = true;
            this.cmbResolutionSel.Location = new System.Drawing.Point(8, 75);
            this.cmbResolutionSel.Name = "cmbResolutionSel";
            this.cmbResolutionSel.Size = new System.Drawing.Size(110, 20);
            this.cmbResolutionSel.TabIndex = 1;
            this.cmbResolutionSel.SelectedIndexChanged += new System.EventHandler(this.cmbResolutionSel_SelectedIndexChanged);
            // 
            // cmbEquipmentSel
            // 
            this.cmbEquipmentSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbEquipmentSel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbEquipmentSel.FormattingEnabled = true;
            this.cmbEquipmentSel.Location = new System.Drawing.Point(8, 37);
            this.cmbEquipmentSel.Name = "cmbEquipmentSel";
            this.cmbEquipmentSel.Size = new System.Drawing.Size(217, 20);
            this.cmbEquipmentSel.TabIndex = 1;
            this.cmbEquipmentSel.SelectedIndexChanged += new System.EventHandler(this.cmbEquipmentSel_SelectedIndexChanged);
            // 
            // lblImageFormatSel
            // 
            this.lblImageFormatSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblImageFormatSel.AutoSize = true;
            this.lblImageFormatSel.Location = new System.Drawing.Point(122, 60);
            this.lblImageFormatSel.Name = "lblImageFormatSel";
            this.lblImageFormatSel.Size = new System.Drawing.Size(89, 12);
            this.lblImageFormatSel.TabIndex = 0;
            this.lblImageFormatSel.Text = "选择图片格式：";
            // 
            // lblResolutionSel
            // 
            this.lblResolutionSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblResolutionSel.AutoSize = true;
            this.lblResolutionSel.Location = new System.Drawing.Point(6, 60);
            this.lblResolutionSel.Name = "lblResolutionSel";
            this.lblResolutionSel.Size = new System.Drawing.Size(77, 12);
            this.lblResolutionSel.TabIndex = 0;
            this.lblResolutionSel.Text = "选择分辨率：";
            // 
            // lblEquipmentSel
            // 
            this.lblEquipmentSel.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblEquipmentSel.AutoSize = true;
            this.lblEquipmentSel.Location = new System.Drawing.Point(6, 22);
            this.lblEquipmentSel.Name = "lblEquipmentSel";
            this.lblEquipmentSel.Size = new System.Drawing.Size(65, 12);
            this.lblEquipmentSel.TabIndex = 0;
            this.lblEquipmentSel.Text = "选择设备：";
            // 
            // grpImageOper
            // 
            this.grpImageOper.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpImageOper.Controls.Add(this.chkGetPictue);
            this.grpImageOper.Controls.Add(this.chkBarCodeDistinguish);
            this.grpImageOper.Controls.Add(this.btnDelPicture);
            this.grpImageOper.Controls.Add(this.chkImageNoiseReduct);
            this.grpImageOper.Controls.Add(this.chkCountDownShootContinue);
            this.grpImageOper.Controls.Add(this.chkAutoShootContinue);
            this.grpImageOper.Controls.Add(this.chkManualCut);
            this.grpImageOper.Controls.Add(this.btnPreView);
            this.grpImageOper.Controls.Add(this.chkAutoCut);
            this.grpImageOper.Controls.Add(this.btnTakePhoto);
            this.grpImageOper.Controls.Add(this.lblImageFormatStore);
            this.grpImageOper.Controls.Add(this.cmbImageFormatStore);
            this.grpImageOper.Location = new System.Drawing.Point(591, 176);
            this.grpImageOper.Name = "grpImageOper";
            this.grpImageOper.Size = new System.Drawing.Size(228, 142);
            this.grpImageOper.TabIndex = 2;
            this.grpImageOper.TabStop = false;
            this.grpImageOper.Text = "图片操作";
            // 
            // chkGetPictue
            // 
            this.chkGetPictue.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkGetPictue.Location = new System.Drawing.Point(160, 113);
            this.chkGetPictue.Name = "chkGetPictue";
            this.chkGetPictue.Size = new System.Drawing.Size(65, 23);
            this.chkGetPictue.TabIndex = 2;
            this.chkGetPictue.Text = "获取图片";
            this.chkGetPictue.UseVisualStyleBackColor = true;
            this.chkGetPictue.Click += new System.EventHandler(this.chkGetPictue_Click);
            // 
            // chkBarCodeDistinguish
            // 
            this.chkBarCodeDistinguish.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkBarCodeDistinguish.AutoSize = true;
            this.chkBarCodeDistinguish.Location = new System.Drawing.Point(101, 65);
            this.chkBarCodeDistinguish.Name = "chkBarCodeDistinguish";
            this.chkBarCodeDistinguish.Size = new System.Drawing.Size(72, 16);
            this.chkBarCodeDistinguish.TabIndex = 2;
            this.chkBarCodeDistinguish.Text = "条码识别";
            this.chkBarCodeDistinguish.UseVisualStyleBackColor = true;
            this.chkBarCodeDistinguish.CheckedChanged += new System.EventHandler(this.chkBarCodeDistinguish_CheckedChanged);
            // 
            // btnDelPicture
            // 
            this.btnDelPicture.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnDelPicture.Location = new System.Drawing.Point(160, 88);
            this.btnDelPicture.Name = "btnDelPicture";
            this.btnDelPicture.Size = new System.Drawing.Size(65, 23);
            this.btnDelPicture.TabIndex = 2;
            this.btnDelPicture.Text = "删除图片";
            this.btnDelPicture.UseVisualStyleBackColor = true;
            this.btnDelPicture.Click += new System.EventHandler(this.btnDelPicture_Click);
            // 
            // chkImageNoiseReduct
            // 
            this.chkImageNoiseReduct.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkImageNoiseReduct.AutoSize = true;
            this.chkImageNoiseReduct.Location = new System.Drawing.Point(8, 65);
            this.chkImageNoiseReduct.Name = "chkImageNoiseReduct";
            this.chkImageNoiseReduct.Size = new System.Drawing.Size(72, 16);
            this.chkImageNoiseReduct.TabIndex = 2;
            this.chkImageNoiseReduct.Text = "图像去噪";
            this.chkImageNoiseReduct.UseVisualStyleBackColor = true;
            this.chkImageNoiseReduct.CheckedChanged += new System.EventHandler(this.chkImageNoiseReduct_CheckedChanged);
            // 
            // chkCountDownShootContinue
            // 
            this.chkCountDownShootContinue.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkCountDownShootContinue.Location = new System.Drawing.Point(89, 113);
            this.chkCountDownShootContinue.Name = "chkCountDownShootContinue";
            this.chkCountDownShootContinue.Size = new System.Drawing.Size(63, 23);
            this.chkCountDownShootContinue.TabIndex = 2;
            this.chkCountDownShootContinue.Text = "倒计连拍";
            this.chkCountDownShootContinue.UseVisualStyleBackColor = true;
            this.chkCountDownShootContinue.Click += new System.EventHandler(this.chkCountDownShootContinue_Click);
            // 
            // chkAutoShootContinue
            // 
            this.chkAutoShootContinue.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkAutoShootContinue.Location = new System.Drawing.Point(8, 113);
            this.chkAutoShootContinue.Name = "chkAutoShootContinue";
            this.chkAutoShootContinue.Size = new System.Drawing.Size(69, 23);
            this.chkAutoShootContinue.TabIndex = 2;
            this.chkAutoShootContinue.Text = "自动连拍";
            this.chkAutoShootContinue.UseVisualStyleBackColor = true;
            this.chkAutoShootContinue.Click += new System.EventHandler(this.chkAutoShootContinue_Click);
            // 
            // chkManualCut
            // 
            this.chkManualCut.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkManualCut.AutoSize = true;
            this.chkManualCut.Location = new System.Drawing.Point(101, 43);
            this.chkManualCut.Name = "chkManualCut";
            this.chkManualCut.Size = new System.Drawing.Size(72, 16);
            this.chkManualCut.TabIndex = 2;
            this.chkManualCut.Text = "手动裁剪";
            this.chkManualCut.UseVisualStyleBackColor = true;
            this.chkManualCut.CheckedChanged += new System.EventHandler(this.chkManualCut_CheckedChanged);
            // 
            // btnPreView
            // 
            this.btnPreView.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnPreView.Location = new System.Drawing.Point(89, 88);
            this.btnPreView.Name = "btnPreView";
            this.btnPreView.Size = new System.Drawing.Size(63, 23);
            this.btnPreView.TabIndex = 2;
            this.btnPreView.Text = "预览";
            this.btnPreView.UseVisualStyleBackColor = true;
            this.btnPreView.Click += new System.EventHandler(this.btnPreView_Click);
            // 
            // chkAutoCut
            // 
            this.chkAutoCut.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkAutoCut.AutoSize = true;
            this.chkAutoCut.Location = new System.Drawing.Point(8, 43);
            this.chkAutoCut.Name = "chkAutoCut";
            this.chkAutoCut.Size = new System.Drawing.Size(72, 16);
            this.chkAutoCut.TabIndex = 2;
            this.chkAutoCut.Text = "自动裁剪";
            this.chkAutoCut.UseVisualStyleBackColor = true;
            this.chkAutoCut.CheckedChanged += new System.EventHandler(this.chkAutoCut_CheckedChanged);
            // 
            // btnTakePhoto
            // 
            this.btnTakePhoto.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnTakePhoto.Location = new System.Drawing.Point(8, 88);
            this.btnTakePhoto.Name = "btnTakePhoto";
            this.btnTakePhoto.Size = new System.Drawing.Size(69, 23);
            this.btnTakePhoto.TabIndex = 2;
            this.btnTakePhoto.Text = "拍照";
            this.btnTakePhoto.UseVisualStyleBackColor = true;
            this.btnTakePhoto.Click += new System.EventHandler(this.btnTakePhoto_Click);
            // 
            // lblImageFormatStore
            // 
            this.lblImageFormatStore.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblImageFormatStore.AutoSize = true;
            this.lblImageFormatStore.Location = new System.Drawing.Point(6, 17);
            this.lblImageFormatStore.Name = "lblImageFormatStore";
            this.lblImageFormatStore.Size = new System.Drawing.Size(89, 12);
            this.lblImageFormatStore.TabIndex = 0;
            this.lblImageFormatStore.Text = "图片存储格式：";
            // 
            // cmbImageFormatStore
            // 
            this.cmbImageFormatStore.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cmbImageFormatStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbImageFormatStore.FormattingEnabled = true;
            this.cmbImageFormatStore.Items.AddRange(new object[] {
            "BMP",
            "JPG",
            "TIF",
            "PNG"});
            this.cmbImageFormatStore.Location = new System.Drawing.Point(101, 14);
            this.cmbImageFormatStore.Name = "cmbImageFormatStore";
            this.cmbImageFormatStore.Size = new System.Drawing.Size(124, 20);
            this.cmbImageFormatStore.TabIndex = 1;
            this.cmbImageFormatStore.SelectedIndexChanged += new System.EventHandler(this.cmbImageFormatStore_SelectedIndexChanged);
            // 
            // grpFileOper
            // 
            this.grpFileOper.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpFileOper.Controls.Add(this.txtURLAddress);
            this.grpFileOper.Controls.Add(this.lblURLAddress);
            this.grpFileOper.Controls.Add(this.btnFileUpLoad);
            this.grpFileOper.Controls.Add(this.btnCapture2Base64);
            this.grpFileOper.Location = new System.Drawing.Point(591, 324);
            this.grpFileOper.Name = "grpFileOper";
            this.grpFileOper.Size = new System.Drawing.Size(227, 71);
            this.grpFileOper.TabIndex = 3;
            this.grpFileOper.TabStop = false;
            this.grpFileOper.Text = "文件操作";
            // 
            // txtURLAddress
            // 
            this.txtURLAddress.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtURLAddress.Location = new System.Drawing.Point(88, 14);
            this.txtURLAddress.Name = "txtURLAddress";
            this.txtURLAddress.Size = new System.Drawing.Size(136, 21);
            this.txtURLAddress.TabIndex = 1;
            // 
            // lblURLAddress
            // 
            this.lblURLAddress.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblURLAddress.AutoSize = true;
            this.lblURLAddress.Location = new System.Drawing.Point(5, 17);
            this.lblURLAddress.Name = "lblURLAddress";
            this.lblURLAddress.Size = new System.Drawing.Size(71, 12);
            this.lblURLAddress.TabIndex = 0;
            this.lblURLAddress.Text = "URL 地 址：";
            // 
            // btnFileUpLoad
            // 
            this.btnFileUpLoad.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnFileUpLoad.Location = new System.Drawing.Point(123, 41);
            this.btnFileUpLoad.Name = "btnFileUpLoad";
            this.btnFileUpLoad.Size = new System.Drawing.Size(101, 23);
            this.btnFileUpLoad.TabIndex = 2;
            this.btnFileUpLoad.Text = "文件上传";
            this.btnFileUpLoad.UseVisualStyleBackColor = true;
            this.btnFileUpLoad.Click += new System.EventHandler(this.btnFileUpLoad_Click);
            // 
            // btnCapture2Base64
            // 
            this.btnCapture2Base64.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCapture2Base64.Location = new System.Drawing.Point(7, 41);
            this.btnCapture2Base64.Name = "btnCapture2Base64";
            this.btnCapture2Base64.Size = new System.Drawing.Size(110, 23);
            this.btnCapture2Base64.TabIndex = 2;
            this.btnCapture2Base64.Text = "Capture2Base64";
            this.btnCapture2Base64.UseVisualStyleBackColor = true;
            this.btnCapture2Base64.Click += new System.EventHandler(this.btnCapture2Base64_Click);
            // 
            // grpTakeVideoOper
            // 
            this.grpTakeVideoOper.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpTakeVideoOper.Controls.Add(this.btnTakeVideoStart);
            this.grpTakeVideoOper.Controls.Add(this.btnTakeVideoStop);
            this.grpTakeVideoOper.Location = new System.Drawing.Point(590, 401);
            this.grpTakeVideoOper.Name = "grpTakeVideoOper";
            this.grpTakeVideoOper.Size = new System.Drawing.Size(228, 51);
            this.grpTakeVideoOper.TabIndex = 4;
            this.grpTakeVideoOper.TabStop = false;
            this.grpTakeVideoOper.Text = "录像操作";
            // 
            // btnTakeVideoStart
            // 
            this.btnTakeVideoStart.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnTakeVideoStart.Location = new System.Drawing.Point(8, 20);
            this.btnTakeVideoStart.Name = "btnTakeVideoStart";
            this.btnTakeVideoStart.Size = new System.Drawing.Size(110, 23);
            this.btnTakeVideoStart.TabIndex = 2;
            this.btnTakeVideoStart.Text = "开始录制";
            this.btnTakeVideoStart.UseVisualStyleBackColor = true;
            this.btnTakeVideoStart.Click += new System.EventHandler(this.btnTakeVideoStart_Click);
            // 
            // btnTakeVideoStop
            // 
            this.btnTakeVideoStop.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnTakeVideoStop.Location = new System.Drawing.Point(124, 20);
            this.btnTakeVideoStop.Name = "btnTakeVideoStop";
            this.btnTakeVideoStop.Size = new System.Drawing.Size(101, 23);
            this.btnTakeVideoStop.TabIndex = 2;
            this.btnTakeVideoStop.Text = "停止录制";
            this.btnTakeVideoStop.UseVisualStyleBackColor = true;
            this.btnTakeVideoStop.Click += new System.EventHandler(this.btnTakeVideoStop_Click);
            // 
            // chkExposureIntelligence
            // 
            this.chkExposureIntelligence.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkExposureIntelligence.AutoSize = true;
            this.chkExposureIntelligence.Location = new System.Drawing.Point(599, 458);
            this.chkExposureIntelligence.Name = "chkExposureIntelligence";
            this.chkExposureIntelligence.Size = new System.Drawing.Size(72, 16);
            this.chkExposureIntelligence.TabIndex = 2;
            this.chkExposureIntelligence.Text = "智能曝光";
            this.chkExposureIntelligence.UseVisualStyleBackColor = true;
            this.chkExposureIntelligence.CheckedChanged += new System.EventHandler(this.chkExposureIntelligence_CheckedChanged);
            // 
            // btnGetBarCode
            // 
            this.btnGetBarCode.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnGetBarCode.Location = new System.Drawing.Point(715, 477);
            this.btnGetBarCode.Name = "btnGetBarCode";
            this.btnGetBarCode.Size = new System.Drawing.Size(101, 23);
            this.btnGetBarCode.TabIndex = 2;
            this.btnGetBarCode.Text = "获取条形码";
            this.btnGetBarCode.UseVisualStyleBackColor = true;
            this.btnGetBarCode.Click += new System.EventHandler(this.btnGetBarCode_Click);
            // 
            // btnGetSNCode
            // 
            this.btnGetSNCode.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnGetSNCode.Location = new System.Drawing.Point(599, 477);
            this.btnGetSNCode.Name = "btnGetSNCode";
            this.btnGetSNCode.Size = new System.Drawing.Size(110, 23);
            this.btnGetSNCode.TabIndex = 2;
            this.btnGetSNCode.Text = "获取SN码";
            this.btnGetSNCode.UseVisualStyleBackColor = true;
            this.btnGetSNCode.Click += new System.EventHandler(this.btnGetSNCode_Click);
            // 
            // btnGetHandle
            // 
            this.btnGetHandle.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnGetHandle.Location = new System.Drawing.Point(715, 506);
            this.btnGetHandle.Name = "btnGetHandle";
            this.btnGetHandle.Size = new System.Drawing.Size(101, 23);
            this.btnGetHandle.TabIndex = 2;
            this.btnGetHandle.Text = "得到句柄";
            this.btnGetHandle.UseVisualStyleBackColor = true;
            this.btnGetHandle.Click += new System.EventHandler(this.btnGetHandle_Click);
            // 
            // btnAmplification
            // 
            this.btnAmplification.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnAmplification.Location = new System.Drawing.Point(599, 506);
            this.btnAmplification.Name = "btnAmplification";
            this.btnAmplification.Size = new System.Drawing.Size(51, 23);
            this.btnAmplification.TabIndex = 2;
            this.btnAmplification.Text = "+";
            this.btnAmplification.UseVisualStyleBackColor = true;
            this.btnAmplification.Click += new System.EventHandler(this.btnAmplification_Click);
            // 
            // btnNarrow
            // 
            this.btnNarrow.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnNarrow.Location = new System.Drawing.Point(664, 506);
            this.btnNarrow.Name = "btnNarrow";
            this.btnNarrow.Size = new System.Drawing.Size(45, 23);
            this.btnNarrow.TabIndex = 2;
            this.btnNarrow.Text = "-";
            this.btnNarrow.UseVisualStyleBackColor = true;
            this.btnNarrow.Click += new System.EventHandler(this.btnNarrow_Click);
            // 
            // tbLightRegulation
            // 
            this.tbLightRegulation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tbLightRegulation.Location = new System.Drawing.Point(68, 503);
            this.tbLightRegulation.Name = "tbLightRegulation";
            this.tbLightRegulation.Size = new System.Drawing.Size(204, 45);
            this.tbLightRegulation.TabIndex = 5;
            this.tbLightRegulation.Scroll += new System.EventHandler(this.tbLightRegulation_Scroll);
            // 
            // lblLightRegulation
            // 
            this.lblLightRegulation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblLightRegulation.AutoSize = true;
            this.lblLightRegulation.Location = new System.Drawing.Point(10, 508);
            this.lblLightRegulation.Name = "lblLightRegulation";
            this.lblLightRegulation.Size = new System.Drawing.Size(65, 12);
            this.lblLightRegulation.TabIndex = 6;
            this.lblLightRegulation.Text = "亮度调节：";
            // 
            // tbExposureRegulation
            // 
            this.tbExposureRegulation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tbExposureRegulation.Location = new System.Drawing.Point(349, 503);
            this.tbExposureRegulation.Name = "tbExposureRegulation";
            this.tbExposureRegulation.Size = new System.Drawing.Size(235, 45);
            this.tbExposureRegulation.TabIndex = 5;
            this.tbExposureRegulation.Scroll += new System.EventHandler(this.tbExposureRegulation_Scroll);
            // 
            // lblExposureRegulation
            // 
            this.lblExposureRegulation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblExposureRegulation.AutoSize = true;
            this.lblExposureRegulation.Location = new System.Drawing.Point(278, 508);
            this.lblExposureRegulation.Name = "lblExposureRegulation";
            this.lblExposureRegulation.Size = new System.Drawing.Size(65, 12);
            this.lblExposureRegulation.TabIndex = 6;
            this.lblExposureRegulation.Text = "曝光调节：";
            // 
            // chkExposureAuto
            // 
            this.chkExposureAuto.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.chkExposureAuto.AutoSize = true;
            this.chkExposureAuto.Location = new System.Drawing.Point(714, 458);
            this.chkExposureAuto.Name = "chkExposureAuto";
            this.chkExposureAuto.Size = new System.Drawing.Size(72, 16);
            this.chkExposureAuto.TabIndex = 2;
            this.chkExposureAuto.Text = "自动曝光";
            this.chkExposureAuto.UseVisualStyleBackColor = true;
            this.chkExposureAuto.CheckedChanged += new System.EventHandler(this.chkExposureAuto_CheckedChanged);
            // 
            // axCmCaptureOcx1
            // 
            this.axCmCaptureOcx1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.axCmCaptureOcx1.Enabled = true;
            this.axCmCaptureOcx1.Location = new System.Drawing.Point(12, 12);
            this.axCmCaptureOcx1.Name = "axCmCaptureOcx1";
            this.axCmCaptureOcx1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axCmCaptureOcx1.OcxState")));
            this.axCmCaptureOcx1.Size = new System.Drawing.Size(572, 485);
            this.axCmCaptureOcx1.TabIndex = 7;
            // 
            // OcxDemoForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(830, 547);
            this.Controls.Add(this.axCmCaptureOcx1);
            this.Controls.Add(this.lblExposureRegulation);
            this.Controls.Add(this.lblLightRegulation);
            this.Controls.Add(this.tbExposureRegulation);
            this.Controls.Add(this.tbLightRegulation);
            this.Controls.Add(this.btnNarrow);
            this.Controls.Add(this.btnAmplification);
            this.Controls.Add(this.btnGetSNCode);
            this.Controls.Add(this.grpTakeVideoOper);
            this.Controls.Add(this.btnGetHandle);
            this.Controls.Add(this.btnGetBarCode);
            this.Controls.Add(this.grpFileOper);
            this.Controls.Add(this.grpImageOper);
            this.Controls.Add(this.grpVideoOper);
            this.Controls.Add(this.chkExposureAuto);
            this.Controls.Add(this.chkExposureIntelligence);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "OcxDemoForm";
            this.Text = "紫光授权拍摄仪";
            this.Load += new System.EventHandler(this.OcxDemoForm_Load);
            this.grpVideoOper.ResumeLayout(false);
            this.grpVideoOper.PerformLayout();
            this.grpImageOper.ResumeLayout(false);
            this.grpImageOper.PerformLayout();
            this.grpFileOper.ResumeLayout(false);
            this.grpFileOper.PerformLayout();
            this.grpTakeVideoOper.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.tbLightRegulation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.tbExposureRegulation)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axCmCaptureOcx1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.GroupBox grpVideoOper;
        private System.Windows.Forms.Label lblEquipmentSel;
        private System.Windows.Forms.ComboBox cmbImageFormatSel;
        private System.Windows.Forms.ComboBox cmbResolutionSel;
        private System.Windows.Forms.ComboBox cmbEquipmentSel;
        private System.Windows.Forms.Label lblImageFormatSel;
        private System.Windows.Forms.Label lblResolutionSel;
        private System.Windows.Forms.Button btnVideoOff;
        private System.Windows.Forms.Button btnImageAdjustment;
        private System.Windows.Forms.Button btnVideoOn;
        private System.Windows.Forms.Button btnFocus;
        private System.Windows.Forms.Button btnRotateLeft;
        private System.Windows.Forms.Button btnRotateRight;
        private System.Windows.Forms.GroupBox grpImageOper;
        private System.Windows.Forms.Label lblImageFormatStore;
        private System.Windows.Forms.ComboBox cmbImageFormatStore;
        private System.Windows.Forms.CheckBox chkManualCut;
        private System.Windows.Forms.CheckBox chkAutoCut;
        private System.Windows.Forms.CheckBox chkBarCodeDistinguish;
        private System.Windows.Forms.CheckBox chkImageNoiseReduct;
        private System.Windows.Forms.Button chkGetPictue;
        private System.Windows.Forms.Button btnDelPicture;
        private System.Windows.Forms.Button chkCountDownShootContinue;
        private System.Windows.Forms.Button chkAutoShootContinue;
        private System.Windows.Forms.Button btnPreView;
        private System.Windows.Forms.Button btnTakePhoto;
        private System.Windows.Forms.GroupBox grpFileOper;
        private System.Windows.Forms.Label lblURLAddress;
        private System.Windows.Forms.TextBox txtURLAddress;
        private System.Windows.Forms.Button btnFileUpLoad;
        private System.Windows.Forms.Button btnCapture2Base64;
        private System.Windows.Forms.GroupBox grpTakeVideoOper;
        private System.Windows.Forms.Button btnTakeVideoStart;
        private System.Windows.Forms.Button btnTakeVideoStop;
        private System.Windows.Forms.CheckBox chkExposureIntelligence;
        private System.Windows.Forms.Button btnGetBarCode;
        private System.Windows.Forms.Button btnGetSNCode;
        private System.Windows.Forms.Button btnGetHandle;
        private System.Windows.Forms.Button btnAmplification;
        private System.Windows.Forms.Button btnNarrow;
        private System.Windows.Forms.TrackBar tbLightRegulation;
        private System.Windows.Forms.Label lblLightRegulation;
        private System.Windows.Forms.TrackBar tbExposureRegulation;
        private System.Windows.Forms.Label lblExposureRegulation;
        private System.Windows.Forms.CheckBox chkExposureAuto;
        private AxCmCaptureOcxLib.AxCmCaptureOcx axCmCaptureOcx1;
    }
}
