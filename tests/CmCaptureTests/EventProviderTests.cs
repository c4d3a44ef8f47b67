/*
 * Wires the event provider straight onto an authorized, running stub camera. Each GetImageFileName
 * handler added through it hears captures until it is removed, while another handler keeps hearing
 * them.
 */
extern alias stubs;

using System.Collections.Generic;
using CmCaptureOcxLib;
using Xunit;
using Camera = stubs::CmCaptureOcxLib.CmCaptureOcx;

namespace CmCaptureTests
{
    /// <summary>
    /// COM's event machinery, the provider's host, is not here: the test makes the provider over
    /// the control as that machinery does.
    /// </summary>
    public class EventProviderTests
    {
        [Fact]
        public void EachAddedHandlerIsCalledUntilItIsRemoved()
        {
            // Authorized is static and gates Initial. StartRun(0) then gives CaptureImage a
            // device; without both, the captures fail and raise nothing.
            Camera.Authorized = true;
            using (Camera camera = new Camera())
            {
                camera.Initial();
                camera.StartRun(0);
                _DCmCaptureOcxEvents_EventProvider provider = new _DCmCaptureOcxEvents_EventProvider(camera);
                List<string> first = new List<string>();
                List<string> second = new List<string>();
                // Kept in a variable so that the removal below passes the same delegate that was
                // added.
                _DCmCaptureOcxEvents_GetImageFileNameEventHandler firstHandler = first.Add;
                provider.GetImageFileName += firstHandler;
                provider.GetImageFileName += second.Add;

                camera.CaptureImage("provider0.bmp");
                provider.GetImageFileName -= firstHandler;
                camera.CaptureImage("provider1.bmp");

                Assert.Equal(new[] { "provider0.bmp" }, first);
                Assert.Equal(new[] { "provider0.bmp", "provider1.bmp" }, second);
            }
        }
    }
}
