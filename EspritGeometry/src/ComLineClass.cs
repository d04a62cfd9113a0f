/*
 * Exposes a native line geometry object to .NET. Every member is extern, so each call goes through
 * COM interop to the object created from the class GUID. The DispId values identify members for
 * late-bound callers. Data crosses the boundary either as point and vector interface pointers or
 * as fixed-size double arrays. The event source is the interface named in ComSourceInterfaces.
 */
using System;
using System.Runtime.InteropServices;
using EspritConstants;
using EspritGeometryBase;

namespace EspritGeometry
{
    /// <summary>
    /// ComImport with this Guid makes new ComLineClass() create the COM coclass with that CLSID.
    /// ClassInterfaceType.None generates no class interface, so members are reached through the
    /// implemented ComLine interface.
    /// </summary>
    [Guid("2ADC5EBC-01A3-4CF6-B9F2-C473BE887D33")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class ComLineClass : ComLine, ComLine_Event
    {
        [DispId(1)]
        public virtual extern void AssignFrom([In, MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();

        [DispId(3)]
        public virtual extern geoElementType Type { get; }

        [DispId(4)]
        public virtual extern bool EventsEnabled { get; set; }

        /// <summary>
        /// The marshaller treats Ele as a C array of 15 doubles written by the native side, so the
        /// caller allocates at least 15 elements. FHidden keeps the method out of type-library
        /// browsers.
        /// </summary>
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement15([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, ArraySubType = UnmanagedType.R8), Out] double[] Ele);

        /// <summary>
        /// Mirrors GetElement15 with an In array. Values only flow to the native object, and Ele is
        /// not updated on return.
        /// </summary>
        [DispId(6)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement15([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, ArraySubType = UnmanagedType.R8), In] double[] Ele);

        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint ExtremityPoint([In] geoExtremityType Extremity);

        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector ExtremityTangent([In] geoExtremityType Extremity);

        [DispId(12)]
        public virtual extern void Reverse();

        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint PointAlong([In] double Length);

        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector TangentAlong([In] double Length);

        [DispId(15)]
        public virtual extern double Length { get; }

        [DispId(16)]
        public virtual extern double LengthAlong([In, MarshalAs(UnmanagedType.Interface)] IComPoint pVal);

        [DispId(17)]
        public virtual extern void Limit([In, MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In] geoExtremityType Extremity);

        [DispId(18)]
        public virtual extern void Box([In, MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);

        [DispId(19)]
        public virtual extern bool IsPointOn([In, MarshalAs(UnmanagedType.Interface)] IComPoint Pt, [In] double InsideTolerance, [In] double OutsideTolerance, [Out, In, MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);

        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint SnapPoint([In] geoSnapType Snap);

        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector SnapTangent([In] geoSnapType Snap);

        /// <summary>
        /// The result comes back as IDispatch typed object, so the caller casts it or uses late
        /// binding.
        /// </summary>
        [DispId(30)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Unbound();

        [DispId(40)]
        public virtual extern IComPoint StartPoint { get; set; }

        [DispId(41)]
        public virtual extern IComPoint EndPoint { get; set; }

        /// <summary>
        /// Same fixed-array pattern as the 15-double pair, but SizeConst = 6 fixes six doubles.
        /// </summary>
        [DispId(42)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElement6([In, MarshalAs(UnmanagedType.LPArray, SizeConst = 6, ArraySubType = UnmanagedType.R8)] double[] Ele);

        [DispId(43)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetElement6([Out, MarshalAs(UnmanagedType.LPArray, SizeConst = 6, ArraySubType = UnmanagedType.R8)] double[] Ele);

        // IComLine Interface Member
        [DispId(44)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void SetElements([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref Array Doubles);

        /// <summary>
        /// Returns a SAFEARRAY converted to System.Array. SetElements above takes a SAFEARRAY of
        /// VARIANTs by ref, so its elements travel as objects such as boxed doubles, and the array
        /// reference may be swapped on return.
        /// </summary>
        [DispId(45)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern Array GetElements();
    }
}
