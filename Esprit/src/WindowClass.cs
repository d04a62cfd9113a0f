/*
 * Declares a wrapper for a window object of the host application. Each method is an extern stub
 * with no managed body. The runtime supplies the body by forwarding the call to the underlying COM
 * object. The view calls (fitting, zooming, panning, rotating, setting a standard view) take plain
 * doubles, enum values or Point interfaces. GetMask and SetMask read and write one flag for each
 * espViewMaskType value. No state is kept on the managed side, so every result comes from the
 * native window.
 */
namespace Esprit
{
    using EspritConstants;
    using Marshal = System.Runtime.InteropServices.Marshal;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    /// <summary>
    /// ComImport with this GUID means that constructing the class creates the registered COM
    /// object. Every member below is then dispatched to that object.
    /// </summary>
    [Guid("BAF4509D-B76B-442E-ADA7-FD4750644E91")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WindowClass : IWindow,
                               Window
    {

        #region Methods (15) 

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Fit();

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        /// <summary>
        /// center is optional and marshaled as a VARIANT. A C# caller that omits it passes
        /// Type.Missing, which reaches the native side as a missing-parameter VARIANT rather than
        /// as null.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Zoom([In] double Scale, [Optional, In, MarshalAs(UnmanagedType.Struct)] object center);

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ZoomOut();

        /// <summary>
        /// Both points cross as COM interface pointers. Any object implementing Point can therefore
        /// be passed, and the same applies to ZoomArea below.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Pan([In, MarshalAs(UnmanagedType.Interface)] Point position1, [In, MarshalAs(UnmanagedType.Interface)] Point position2);

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ZoomArea([In, MarshalAs(UnmanagedType.Interface)] Point corner1, [In, MarshalAs(UnmanagedType.Interface)] Point corner2);

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Rotate([In] double Angle1, [In] double Angle2, [In] double Angle3);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetView([In] espView View);

        /// <summary>
        /// FHidden only keeps SetActiveView out of object browsers. It stays callable from managed
        /// code like the other methods.
        /// </summary>
        [DispId(20)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetActiveView();

        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AttachSimulationView([In, MarshalAs(UnmanagedType.IDispatch)] object SimuView);

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool GetMask([In] espViewMaskType ViewMask);

        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetMask([In] espViewMaskType ViewMask, [In] bool newVal);

        [DispId(29)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void BeginDynamics();

        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EndDynamics();

        #endregion Methods 

    }
}
