/*
 * Declares the COM interop types for a tabbed-dialog ActiveX control. These are two integer enums
 * for its style and tab orientation, a dual interface with dispatch IDs, a coclass interface,
 * empty event interfaces, and a class whose extern members the runtime binds to the COM object.
 * Callers create the control through SSTab or SSTabClass and call it through ISSTabCtl. Each call
 * is routed by vtable slot or by DispId, so ISSTabCtl's member order and every DispId must match
 * the control's type library. Members that share a DispId are accessors of one property indexed by
 * a short tab number: 14 for tab picture, 16 for tab enabled and 17 for tab caption.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Security;

namespace TabDlg
{
    #region ENUMS
    /// <summary>
    /// The GUID gives this enum a fixed identity when it is described to COM, so keep it unchanged.
    /// </summary>
    [Guid("CC5287BF-D932-0099-95A7-0000C04D4C0A")]
    public enum StyleConstants
    {
        /// <summary>
        /// The explicit values are the integers the enum converts to. ssStyleTabbedDialog is 0, so
        /// it is also the value of any StyleConstants field left at its default.
        /// </summary>
        ssStyleTabbedDialog = 0,
        /// <summary>
        /// Value 1. C# still lets any other integer be cast to StyleConstants, but such a value
        /// names no style here.
        /// </summary>
        ssStylePropertyPage = 1,
    }
    #endregion ENUMS

    #region ENUMS
    /// <summary>
    /// This GUID differs from the one on StyleConstants, so COM sees the two enums as separate
    /// types; keep both unchanged.
    /// </summary>
    [Guid("CC5287BF-E932-0099-95A7-0000C04D4C0A")]
    public enum TabOrientationConstants
    {
        /// <summary>
        /// Top is 0, so it is the default value of TabOrientationConstants, just as the tabbed
        /// dialog is for StyleConstants.
        /// </summary>
        ssTabOrientationTop = 0,
        /// <summary>
        /// Bottom is 1; the two horizontal edges take the first two values.
        /// </summary>
        ssTabOrientationBottom = 1,
        /// <summary>
        /// Left and right take 2 and 3, so the named values run contiguously from 0 to 3. A range
        /// check of 0 through 3 covers every named orientation, and for example 4 matches none of
        /// them.
        /// </summary>
        ssTabOrientationLeft = 2,
        ssTabOrientationRight = 3,
    }
    #endregion ENUMS


    //
    // The control's default interface; SSTabClass implements it and forwards each call to the control.
    //

    [ComImport()]
    [Guid("0A2F66DC-8379-46B0-A082-75F01EEE3661")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface ISSTabCtl
    {

        /// <exclude/>
        [SpecialName, DispId(6)]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPicture);

        /// <exclude/>
        [SpecialName, DispId(13)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        /// <exclude/>
        [DispId(1552)]
        void OLEDrag();

        /// <exclude/>
        [SpecialName, DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        stdole.IPictureDisp get_TabPicture([In] short Index);

        /// <exclude/>
        [SpecialName, DispId(14)]
        void let_TabPicture([In] short Index, [In, MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppTabPicture);

        /// <exclude/>
        [SpecialName, DispId(14)]
        void set_TabPicture([In] short Index, [In, MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppTabPicture);

        /// <exclude/>
        [SpecialName, DispId(16)]
        bool get_TabEnabled([In] short sIndex);

        /// <exclude/>
        [SpecialName, DispId(16)]
        void set_TabEnabled([In] short sIndex, [In] bool pbTabEnabled);

        /// <exclude/>
        [SpecialName, DispId(17)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_TabCaption([In] short sIndex);

        /// <exclude/>
        [SpecialName, DispId(17)]
        void set_TabCaption([In] short sIndex, [In, MarshalAs(UnmanagedType.BStr)] string pbstrTabCaption);

        /// <exclude/>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [PreserveSig]
        [DispId(-552)]
        void AboutBox();
    }

    //
    // The coclass interface: "new SSTab()" creates an SSTabClass.
    //

    [ComImport()]
    [Guid("0A2F66DC-8379-46B0-A082-75F01EEE3661")]
    [CoClass(typeof(SSTabClass))]
    public interface SSTab : ISSTabCtl
    {
    }

    //
    // The control's source dispinterface, and its .NET event interface; the wrapper sinks no events.
    //

    [ComImport()]
    [Guid("364FAF56-74B5-44E4-943A-263221F1865D")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface DSSTabCtlEvents
    {
    }

    /// <summary>
    /// ComVisible(false) keeps this .NET-side event interface out of anything exported to COM. It
    /// declares no members, so implementing it on SSTabClass adds nothing callers can subscribe to.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface DSSTabCtlEvents_Event
    {
    }

    //
    // Wrapper object for control SSTabClass; this is the object you instantiate.
    //

    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(DSSTabCtlEvents))]
    [Guid("BDC217C5-ED16-11CD-956C-0000C04E4C0A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    public class SSTabClass : ISSTabCtl, SSTab, DSSTabCtlEvents_Event
    {

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(6)]
        public virtual extern void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPicture);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(13)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface)]
        [return: ComAliasName("stdole.IPictureDisp")]
        public virtual extern stdole.IPictureDisp get_TabPicture([In] short Index);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(14)]
        public virtual extern void let_TabPicture([In] short Index, [In, MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppTabPicture);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(14)]
        public virtual extern void set_TabPicture([In] short Index, [In, MarshalAs(UnmanagedType.Interface, ArraySubType = UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppTabPicture);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(16)]
        public virtual extern bool get_TabEnabled([In] short sIndex);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(16)]
        public virtual extern void set_TabEnabled([In] short sIndex, [In] bool pbTabEnabled);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(17)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_TabCaption([In] short sIndex);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [SpecialName, DispId(17)]
        public virtual extern void set_TabCaption([In] short sIndex, [In, MarshalAs(UnmanagedType.BStr)] string pbstrTabCaption);

        /// <exclude/>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [PreserveSig]
        [DispId(-552)]
        public virtual extern void AboutBox();
 
    }

}
