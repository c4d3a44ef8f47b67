/*
 * Checks the ActiveX wrapper over the stub host. A call made before the host has made its control
 * throws the host's InvalidActiveXStateException. Events the control raises from a photo, from
 * continuous shooting and from a right mouse press reach handlers added on the wrapper.
 */
extern alias stubs;

using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using AxCmCaptureOcxLib;
using Xunit;

namespace CmCaptureTests
{
    public class AxCmCaptureOcxTests
    {
        [Fact]
        public void ACallBeforeTheControlExistsThrows()
        {
            using (AxCmCaptureOcx wrapper = new AxCmCaptureOcx())
            {
                // The wrapper is never put on a form, so it gets no handle and the stub host never
                // creates the control.
                Assert.Throws<stubs::System.Windows.Forms.AxHost.InvalidActiveXStateException>(() => wrapper.Initial());
            }
        }

        [Fact]
        public void TheControlsEventsReachTheWrappersSubscribers()
        {
            using (Form form = Ui.StartOcxDemoForm())
            {
                AxCmCaptureOcx wrapper = Ui.Find<AxCmCaptureOcx>(form, "axCmCaptureOcx1");
                List<string> names = new List<string>();
                int finished = 0;
                wrapper.GetImageFileName += (sender, e) => names.Add(e.fileName);
                wrapper.FinishSeriesCapture += (sender, e) => finished++;

                Ui.Click(form, "btnTakePhoto");
                Assert.Equal(new[] { "D:\\Img\\0.bmp" }, names);
                Ui.Click(form, "chkAutoShootContinue");
                // One series capture raises GetImageFileName for its file and then
                // FinishSeriesCapture once.
                Assert.Equal(2, names.Count);
                Assert.Equal(1, finished);

                int[] point = null;
                wrapper.GetRButtonDownPoint += (sender, e) => point = new[] { e.pX, e.pY };
                // OnMouseDown is protected, so reflection calls it on the camera to fake a right
                // press at (5, 7).
                typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(Ui.Camera(form), new object[] { new MouseEventArgs(MouseButtons.Right, 1, 5, 7, 0) });
                Assert.Equal(new[] { 5, 7 }, point);
            }
        }
    }
}
