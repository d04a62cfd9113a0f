/*
 * Declares the COM interface for a curve collection. Curves can be added from a VARIANT, built as
 * helices or derived from another graphic object, then enumerated and removed. The helix and
 * element members come in pairs with identical parameters. The hidden Add-prefixed one returns a
 * Curve, while the visible one returns an EspritGeometryBase.IComCurve. Declaration order fixes
 * the vtable layout.
 */
namespace Esprit
{
    using System;
    using System.Collections;
    using System.ComponentModel.Design;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.CustomMarshalers;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("59A27FDD-0EBE-46ED-A527-A12073CAA0DD")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
    public interface ICurves : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Unlike most sibling collections, this enumerator is not marked restricted, so scripting
        /// clients can see it. The custom marshaler still adapts IEnumVARIANT to IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return : MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// VarObject is marshaled as a VARIANT, so the argument's runtime type, not a .NET
        /// overload, determines what the native side receives.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Curve Add(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object VarObject);

        /// <summary>
        /// The index is sent as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Remove(
                        [In()]
                        [MarshalAs(UnmanagedType.Struct)]
                        object Index);

        /// <summary>
        /// The axis is given by two points, and the helix starts at StartPoint. Lead and TaperAngle
        /// are plain doubles. FHidden hides it from type browsers, and the result is a Curve
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Curve AddHelix(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point AxisPoint1, 
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point AxisPoint2, 
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point StartPoint, 
                        [In()]
                        double Lead, 
                        [In()]
                        double TaperAngle);

        /// <summary>
        /// Takes any IGraphicObject as an interface pointer and returns a Curve. The member is
        /// hidden from type browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return : MarshalAs(UnmanagedType.Interface)]
        Curve AddFromElement(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        IGraphicObject Element);

        /// <summary>
        /// Has the same five parameters as AddHelix, but the result is typed as
        /// EspritGeometryBase.IComCurve rather than Curve.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return : MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComCurve Helix(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point AxisPoint1, 
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point AxisPoint2, 
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        Point StartPoint, 
                        [In()]
                        double Lead, 
                        [In()]
                        double TaperAngle);

        /// <summary>
        /// Has the same parameter as AddFromElement, but returns an EspritGeometryBase.IComCurve.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [return : MarshalAs(UnmanagedType.Interface)]
        EspritGeometryBase.IComCurve FromElement(
                        [In()]
                        [MarshalAs(UnmanagedType.Interface)]
                        IGraphicObject Element);
    }
}
