/*
 * Declares a handler delegate that takes a sender and a _DCmCaptureOcxEvents_GetImageFileNameEvent
 * argument.
 */
namespace AxCmCaptureOcxLib
{
    using System.Windows.Forms;

    public delegate void _DCmCaptureOcxEvents_GetImageFileNameEventHandler(object sender, _DCmCaptureOcxEvents_GetImageFileNameEvent e);
}
