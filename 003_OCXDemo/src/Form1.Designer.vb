<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AxCmCaptureOcx1 = New AxCmCaptureOcxLib.AxCmCaptureOcx()
        Me.ButtonCapture = New System.Windows.Forms.Button()
        Me.ButtonOpenVideo = New System.Windows.Forms.Button()
        CType(Me.AxCmCaptureOcx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxCmCaptureOcx1
        '
        Me.AxCmCaptureOcx1.Enabled = True
        Me.AxCmCaptureOcx1.Location = New System.Drawing.Point(13, 13)
        Me.AxCmCaptureOcx1.Name = "AxCmCaptureOcx1"
        Me.AxCmCaptureOcx1.OcxState = resources.GetObject("AxCmCaptureOcx1.OcxState")
        Me.AxCmCaptureOcx1.Size = New System.Drawing.Size(280, 188)
        Me.AxCmCaptureOcx1.TabIndex = 0
        '
        'ButtonCapture
        '
        Me.ButtonCapture.Location = New System.Drawing.Point(206, 234)
        Me.ButtonCapture.Name = "ButtonCapture"
        Me.ButtonCapture.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCapture.TabIndex = 1
        Me.ButtonCapture.Text = "拍照"
        Me.ButtonCapture.UseVisualStyleBackColor = True
        '
        'ButtonOpenVideo
        '
        Me.ButtonOpenVideo.Location = New System.Drawing.Point(13, 234)
        Me.ButtonOpenVideo.Name = "ButtonOpenVideo"
        Me.ButtonOpenVideo.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpenVideo.TabIndex = 2
        Me.ButtonOpenVideo.Text = "开启视频"
        Me.ButtonOpenVideo.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 281)
        Me.Controls.Add(Me.ButtonOpenVideo)
        Me.Controls.Add(Me.ButtonCapture)
        Me.Controls.Add(Me.AxCmCaptureOcx1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxCmCaptureOcx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxCmCaptureOcx1 As AxCmCaptureOcxLib.AxCmCaptureOcx
    Friend WithEvents ButtonCapture As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenVideo As System.Windows.Forms.Button

End Class
