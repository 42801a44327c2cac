// Example: a host creates the tabbed-dialog control through SSTabClass and uses it. Here the
// control is the stand-in in stubs/TabDlg, registered first as Windows would have it registered.
using System;
using TabDlg;

namespace TabDlgExample
{
    /// <summary>A tiny picture of the example's own, to hand to the control.</summary>
    public class Picture : stdole.IPictureDisp
    {
        public Picture(int handle) { Handle = handle; }
        public int Handle { get; }
        public int hPal { get; set; }
        public short Type => 1;
        public int Width => 16;
        public int Height => 16;
        public void Render(int hdc, int x, int y, int cx, int cy, int xSrc, int ySrc, int cxSrc, int cySrc, IntPtr prcWBounds) { }
    }

    static class Program
    {
        static void Main()
        {
            TabDlgStub.SSTabControl.Register();
            var tabs = new SSTabClass();
            for (short tab = 0; tab < 3; tab++)
            {
                tabs.set_TabCaption(tab, "Page " + (tab + 1));
                tabs.set_TabEnabled(tab, tab != 1);
                tabs.set_TabPicture(tab, new Picture(100 + tab));
            }
            tabs.let_TabPicture(2, new Picture(200));
            tabs.let_Picture(new Picture(300));
            tabs.let_MouseIcon(new Picture(400));
            tabs.AboutBox();
            tabs.OLEDrag();
            for (short tab = 0; tab < 3; tab++)
                Console.WriteLine("tab {0}: caption \"{1}\", enabled {2}, picture {3}", tab, tabs.get_TabCaption(tab), tabs.get_TabEnabled(tab), tabs.get_TabPicture(tab).Handle);
            var control = TabDlgStub.SSTabControl.Created[0];
            Console.WriteLine("control: picture {0}, mouse icon {1}, AboutBox calls {2}, OLEDrag calls {3}", control.Picture.Handle, control.MouseIcon.Handle, control.AboutBoxCalls, control.OLEDragCalls);
        }
    }
}
