/*
 * Builds geometry primitives through one COM factory object. Each method forwards its numbers or
 * interface arguments to native code and returns a new COM object through its interface.
 * CreateComPoint yields the IComPoint values that the line, circle, arc and ellipse-arc methods
 * take, so those points exist before the shapes are created.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritConstants;
using EspritGeometryBase;

namespace EspritGeometry
{
    /// <summary>
    /// Unlike the line and plane classes, this class declares no event source, so there are no
    /// notifications to subscribe to.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("47A0213B-7ABB-46E6-A417-889F6906F579")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class GeometricPrimitiveFactoryClass : GeometricPrimitiveFactory
    {
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime marks each method as having no managed body.
        /// The runtime routes the call through COM and marshals the returned pointer as the named
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        public virtual extern IComLine CreateComLine([MarshalAs(UnmanagedType.Interface), In] IComPoint pStartPoint, [MarshalAs(UnmanagedType.Interface), In] IComPoint pEndPoint);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComCircle CreateComCircle([MarshalAs(UnmanagedType.Interface), In] IComPoint pCenterPoint, [In] double radius);

        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern IComVector CreateComVector([In] double dX, [In] double dY, [In] double dZ);

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern IComPoint CreateComPoint([In] double X, [In] double Y, [In] double Z);

        /// <summary>
        /// Takes no arguments, so the new matrix's starting contents come entirely from the native
        /// side.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComMatrix CreateComMatrix();

        /// <summary>
        /// The start angle and sweep Angle pass as plain doubles with no managed conversion.
        /// CreateComEllipseArc below adds separate major and minor radii.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComArc CreateComArc([MarshalAs(UnmanagedType.Interface), In] IComPoint pCenterPoint, [In] double Radius, [In] double StartAngle, [In] double Angle);

        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern IComEllipseArc CreateComEllipseArc([MarshalAs(UnmanagedType.Interface), In] IComPoint pCenterPoint, [In] double majorRadius, [In] double minorRadius, [In] double StartAngle, [In] double Angle);
    }
}
