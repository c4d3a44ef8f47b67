''' <summary>
''' Drives OCXDemo's Form1 as a user does. The runner's working folder is the tests' own; under
''' MONO_IOMAP=all the demo's D:\\123.bmp is D:/123.bmp there.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private Const Photo As String = "D:/123.bmp"

    Private ReadOnly form As New OCXDemo.Form1()

    Public Sub New()
        ' File.Delete throws when the folder is missing, so "D:" is created under the working
        ' folder first; deleting an absent file does not throw.
        Directory.CreateDirectory("D:")
        File.Delete(Photo)
        ' Showing the form and pumping messages lets it finish loading before any button is
        ' clicked.
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Sub ClickButton(name As String)
        ' Searches nested controls too; throws if no control has that name or if it is not a
        ' Button.
        CType(form.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub OpenVideoThenCaptureWritesABmpOfDeviceZero()
        ' Authorized is shared state that outlives each test instance, so every test sets it
        ' explicitly.
        CmCaptureOcx.Authorized = True

        ClickButton("ButtonOpenVideo")
        Dim camera As CmCaptureOcx = form.Controls.Find("AxCmCaptureOcx1", True)(0).Controls(0)
        Assert.Equal(New Size(640, 480), camera.BackgroundImage.Size)
        Assert.Equal(1, camera.Settings("AutoCrop"))
        ClickButton("ButtonCapture")

        ' Reading the bytes first keeps Bitmap from holding the file open.
        Using image As New Bitmap(New MemoryStream(File.ReadAllBytes(Photo)))
            Assert.Equal(ImageFormat.Bmp, image.RawFormat)
            Assert.Equal(New Size(640, 480), image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAuthorizationTheSameClicksLeaveNoFile()
        CmCaptureOcx.Authorized = False

        ClickButton("ButtonOpenVideo")
        ClickButton("ButtonCapture")

        ' The constructor deleted Photo, so any file here would come from these clicks.
        Assert.False(File.Exists(Photo))
    End Sub
End Class
