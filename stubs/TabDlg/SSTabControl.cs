// Stand-in for the tabbed-dialog ActiveX control (not the real control): keeps what SSTabClass
// sets on it and records the calls it gets. Register() puts its class factory in the ole32
// stand-in (libole32.so), so that each "new SSTabClass()" gets a control of its own.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using TabDlg;

namespace TabDlgStub
{
    [ComVisible(true)]
    public class SSTabControl : ISSTabCtl
    {
        /// <summary>Every control the class factory has made, oldest first.</summary>
        public static readonly List<SSTabControl> Created = new List<SSTabControl>();

        public stdole.IPictureDisp Picture, MouseIcon;
        public int AboutBoxCalls, OLEDragCalls;
        readonly Dictionary<short, string> captions = new Dictionary<short, string>();
        readonly Dictionary<short, bool> enabled = new Dictionary<short, bool>();
        readonly Dictionary<short, stdole.IPictureDisp> pictures = new Dictionary<short, stdole.IPictureDisp>();

        public void let_Picture(stdole.IPictureDisp ppPicture) { Picture = ppPicture; }
        public void let_MouseIcon(stdole.IPictureDisp ppMouseIcon) { MouseIcon = ppMouseIcon; }
        /// <summary>
        /// Only counts the call, whereas the real control's OLEDrag starts an OLE drag operation.
        /// </summary>
        public void OLEDrag() { OLEDragCalls++; }
        public stdole.IPictureDisp get_TabPicture(short Index) { return pictures.TryGetValue(Index, out var picture) ? picture : null; }
        public void let_TabPicture(short Index, stdole.IPictureDisp ppTabPicture) { pictures[Index] = ppTabPicture; }
        public void set_TabPicture(short Index, stdole.IPictureDisp ppTabPicture) { pictures[Index] = ppTabPicture; }
        public bool get_TabEnabled(short sIndex) { return !enabled.TryGetValue(sIndex, out var state) || state; }
        public void set_TabEnabled(short sIndex, bool pbTabEnabled) { enabled[sIndex] = pbTabEnabled; }
        public string get_TabCaption(short sIndex) { return captions.TryGetValue(sIndex, out var caption) ? caption : "Tab " + sIndex; }
        public void set_TabCaption(short sIndex, string pbstrTabCaption) { captions[sIndex] = pbstrTabCaption; }
        /// <summary>
        /// Only counts the call, whereas the real control shows its About dialog box.
        /// </summary>
        public void AboutBox() { AboutBoxCalls++; }

        [ComImport, Guid("00000001-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
        interface IClassFactory
        {
            [PreserveSig] int CreateInstance(IntPtr outer, ref Guid iid, out IntPtr instance);
            [PreserveSig] int LockServer(bool locked);
        }

        [ComVisible(true)]
        class Factory : IClassFactory
        {
            public int CreateInstance(IntPtr outer, ref Guid iid, out IntPtr instance)
            {
                var control = new SSTabControl();
                Created.Add(control);
                IntPtr unknown = Marshal.GetIUnknownForObject(control);
                int result = Marshal.QueryInterface(unknown, ref iid, out instance);
                Marshal.Release(unknown);
                return result;
            }

            public int LockServer(bool locked) { return 0; }
        }

        [DllImport("ole32")]
        static extern int CoRegisterClassObject(ref Guid clsid, [MarshalAs(UnmanagedType.Interface)] IClassFactory factory, int context, int flags, out int cookie);

        public static void Register()
        {
            Guid clsid = typeof(SSTabClass).GUID;
            Marshal.ThrowExceptionForHR(CoRegisterClassObject(ref clsid, new Factory(), 1, 1, out int cookie));
        }
    }
}
