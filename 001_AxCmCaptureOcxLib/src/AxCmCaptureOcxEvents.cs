/*
 * Defines argument classes and matching handler delegates for five pointer events and one key
 * event. Each class holds three public int fields that its constructor fills in the order given.
 * Each delegate takes a sender object plus one instance of its class. The classes are mutable
 * reference types, so any handler given the same object sees changes another handler made to it.
 */
namespace AxCmCaptureOcxLib
{
    using System.Windows.Forms;

    public class _DCmCaptureOcxEvents_GetRButtonDownPointEvent
    {

        public int pX;

        public int pY;

        public int pZ;
        
        /// <summary>
        /// Copies the arguments unchanged and checks nothing, so negative or zero values pass
        /// through as given; new GetRButtonDownPointEvent(10, 20, 0) yields pX 10, pY 20, pZ 0.
        /// </summary>
        public _DCmCaptureOcxEvents_GetRButtonDownPointEvent(int pX, int pY, int pZ)
        {
            this.pX = pX;
            this.pY = pY;
            this.pZ = pZ;
        }
    }

    public delegate void _DCmCaptureOcxEvents_GetRButtonDownPointEventHandler(object sender, _DCmCaptureOcxEvents_GetRButtonDownPointEvent e);

    public class _DCmCaptureOcxEvents_GetLButtonDownEvent
    {

        public int pX;

        public int pY;

        public int pZ;
        
        public _DCmCaptureOcxEvents_GetLButtonDownEvent(int pX, int pY, int pZ)
        {
            this.pX = pX;
            this.pY = pY;
            this.pZ = pZ;
        }
    }

    public delegate void _DCmCaptureOcxEvents_GetLButtonDownEventHandler(object sender, _DCmCaptureOcxEvents_GetLButtonDownEvent e);

    public class _DCmCaptureOcxEvents_GetLButtonUpEvent
    {

        public int pX;

        public int pY;

        public int pZ;
        
        public _DCmCaptureOcxEvents_GetLButtonUpEvent(int pX, int pY, int pZ)
        {
            this.pX = pX;
            this.pY = pY;
            this.pZ = pZ;
        }
    }

    public delegate void _DCmCaptureOcxEvents_GetLButtonUpEventHandler(object sender, _DCmCaptureOcxEvents_GetLButtonUpEvent e);

    public class _DCmCaptureOcxEvents_GetMouseMoveEvent
    {

        public int pX;

        public int pY;

        public int pZ;
        
        public _DCmCaptureOcxEvents_GetMouseMoveEvent(int pX, int pY, int pZ)
        {
            this.pX = pX;
            this.pY = pY;
            this.pZ = pZ;
        }
    }

    public delegate void _DCmCaptureOcxEvents_GetMouseMoveEventHandler(object sender, _DCmCaptureOcxEvents_GetMouseMoveEvent e);

    /// <summary>
    /// Has the same shape as the pointer classes above, with nothing to mark it as different from
    /// them.
    /// </summary>
    public class _DCmCaptureOcxEvents_GetDoubleDownEvent
    {

        public int pX;

        public int pY;

        public int pZ;
        
        public _DCmCaptureOcxEvents_GetDoubleDownEvent(int pX, int pY, int pZ)
        {
            this.pX = pX;
            this.pY = pY;
            this.pZ = pZ;
        }
    }

    public delegate void _DCmCaptureOcxEvents_GetDoubleDownEventHandler(object sender, _DCmCaptureOcxEvents_GetDoubleDownEvent e);

    /// <summary>
    /// Unlike the pointer classes, this one names its fields nChar, nRepCnt and nFlags, but they
    /// are still plain ints that the constructor stores unchanged.
    /// </summary>
    public class _DCmCaptureOcxEvents_GetKeyDownEvent
    {

        public int nChar;

        public int nRepCnt;

        public int nFlags;
        
        public _DCmCaptureOcxEvents_GetKeyDownEvent(int nChar, int nRepCnt, int nFlags)
        {
            this.nChar = nChar;
            this.nRepCnt = nRepCnt;
            this.nFlags = nFlags;
        }
    }

    /// <summary>
    /// A handler has the same shape as the pointer delegates, but it receives the key argument
    /// object.
    /// </summary>
    public delegate void _DCmCaptureOcxEvents_GetKeyDownEventHandler(object sender, _DCmCaptureOcxEvents_GetKeyDownEvent e);
}
