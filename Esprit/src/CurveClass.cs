/*
 * Wraps a COM curve object. Each call runs in the COM object: reversing the curve, raw element
 * get/set, extending an end in one of three ways, and converting between a length along the curve
 * and a point.
 */
namespace Esprit
{
    using System;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("06D51E17-5624-44FB-8305-CA451810F484"), ClassInterface(ClassInterfaceType.None), ComImport]
    public partial class CurveClass : ICurve, Curve
    {
        /// <summary>
        /// Reverse takes no arguments and works on the curve in place. Extremity and the measures
        /// taken along the curve may read differently after it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(113)]
        public virtual extern void Reverse();

        /// <summary>
        /// The call goes to the COM object with no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(25)]
        public virtual extern void FireProgrammableEvent();
        
        /// <summary>
        /// The caller supplies a double array. [Out] means the marshaller copies the filled
        /// elements back into it after the call. FHidden keeps this member out of type-library
        /// browsers.
        /// </summary>
        [DispId(0x6002000C), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        /// <summary>
        /// The caller's double array is copied to COM as a C-style array, with SizeConst 15 as the
        /// element count.
        /// </summary>
        [DispId(0x6002000D), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        /// <summary>
        /// The point comes back as an interface pointer. Which end is returned is chosen by the
        /// espExtremityType value.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6d)]
        public virtual extern Point Extremity([In] EspritConstants.espExtremityType Extermity);
        /// <summary>
        /// The end chosen by Extermity is extended by Length as a straight line.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(110)]
        public virtual extern void ExtensionLinear([In] EspritConstants.espExtremityType Extermity, [In] double Length);
        /// <summary>
        /// This is like ExtensionLinear, but it adds BendFactor as a third value for the parabolic
        /// extension.
        /// </summary>
        [DispId(111), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ExtensionParabolic([In] EspritConstants.espExtremityType Extermity, [In] double Length, [In] double BendFactor);
        /// <summary>
        /// Only the end is named here; no length is passed, so the COM side determines the extent.
        /// </summary>
        [DispId(112), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ExtensionFull([In] EspritConstants.espExtremityType Extermity);
        /// <summary>
        /// Length crosses as a double, and the point comes back as an interface.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(114), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern Point PointAlong([In] double Length);
        /// <summary>
        /// This is the reverse of PointAlong: Pt crosses as an interface pointer and the result is
        /// a double length.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x73)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] Point Pt);
    }
}
