''' <summary>
''' Form that drives an ActiveX capture control: one button initializes and starts its video, and
''' another asks it to save an image file.
''' </summary>
Public Class Form1

    Private Sub ButtonCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCapture.Click
        ' Each click passes the same fixed file path.
        Me.AxCmCaptureOcx1.CaptureImage("D:\\" + "123" + ".bmp")
    End Sub

    Private Sub ButtonOpenVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOpenVideo.Click
        AxCmCaptureOcx1.Initial()
        AxCmCaptureOcx1.StartRun(0)
        AxCmCaptureOcx1.AutoCrop(1)
    End Sub
End Class
