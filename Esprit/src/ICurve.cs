/*
 * Declares the COM interface for a curve, extending IGraphicObject with members for endpoints,
 * extension, reversal and length-based positions. Because COM interop builds the vtable only from
 * the members declared in each interface, the order below fixes the slots the runtime calls.
 * Points travel as COM interface pointers.
 */
namespace Esprit
{
    using System;
    using System.ComponentModel.Design;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("28003C10-F53F-406C-9366-6969A25A04C7")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface ICurve : IGraphicObject
    {
        
        /// <summary>
        /// Ele is marshaled as a C-style array of doubles, and [Out] copies the values the native
        /// side writes back into the caller's array. FHidden keeps the member out of type browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743820)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void GetElement(
                        [Out()]
                        [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)]
                        double[] Ele);

        /// <summary>
        /// The caller's double array is copied to native memory as a C-style array. Because it is
        /// [In] only, nothing is copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610743821)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void SetElement(
                        [In()]
                        [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)]
                        double[] Ele);

        /// <summary>
        /// Redeclared with new so this interface has its own vtable slot for it at this position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(25)]
        new void FireProgrammableEvent();

        /// <summary>
        /// The extremity enum selects which end is queried, and the point comes back as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(109)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Point Extremity(
                        [In()]
                        EspritConstants.espExtremityType Extermity);

        /// <summary>
        /// Takes the end to extend, as an enum, and a length as a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(110)]
        void ExtensionLinear(
                        [In()]
                        EspritConstants.espExtremityType Extermity, 
                        [In()]
                        double Length);

        /// <summary>
        /// Same end and length arguments as ExtensionLinear, plus a BendFactor double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(111)]
        void ExtensionParabolic(
                        [In()]
                        EspritConstants.espExtremityType Extermity, 
                        [In()]
                        double Length, 
                        [In()]
                        double BendFactor);

        /// <summary>
        /// Takes only the end selector and no length.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(112)]
        void ExtensionFull(
                        [In()]
                        EspritConstants.espExtremityType Extermity);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(113)]
        void Reverse();

        /// <summary>
        /// Takes a length as a double and returns a Point interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(114)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Point PointAlong(
                        [In()]
                        double Length);

        /// <summary>
        /// The inverse shape of PointAlong: it takes a Point interface and returns a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(115)]
        double LengthAlong(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point Pt);
    }
}
