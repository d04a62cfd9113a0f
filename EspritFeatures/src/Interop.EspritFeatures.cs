/*
 * Declares two COM-imported classes whose members have no managed bodies: each extern InternalCall
 * member is forwarded by the runtime to the matching interface on the underlying COM object, so
 * every result and side effect comes from native code. Creating either class with new asks COM to
 * create the object registered under that class's Guid. The first class also exposes an event
 * source; the second is an ordered list of geometry items that can be enumerated, transformed and
 * persisted. Both declare the same persistence, display, digitizing and relationship members, so
 * either object can be saved, drawn and picked through the same interfaces.
 */
namespace EspritFeatures
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    /// <summary>Class ComFreeFormFeatureElementClass </summary>
    [TypeLibType((short)(2)), ClassInterface((short)(0)), Guid("47E75FFA-0ECC-46D7-9824-B283B76E2E1F"), ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=" +
        "neutral, PublicKeyToken=null\0\0")]
    [ComImport()]
    public partial class ComFreeFormFeatureElementClass :
        IComFreeFormFeatureElement,
        ComFreeFormFeatureElement,
        _IOnModifyEvent_Event,
        EspritConstants.IClone,
        IPersistStream,
        EspritGraphicsIO.IDisplay,
        EspritGraphicsIO.IDigitize,
        EspritGeometryBase.IRelationship 
    {
        /// <summary>
        /// The class attribute string lists the event interface as a null-separated list ending in
        /// a double null; through the implemented event interface, handlers added in .NET are
        /// hooked to the COM connection point. Clone hands back the copy as an IDispatch reference,
        /// so callers cast it to the interface they need.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(13)]
        public virtual extern object Clone();
        /// <summary>
        /// TypeLibFunc 64 is the FHidden flag, so tools that read the type library hide this
        /// member, but code can still call it.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1610743817)]
        [TypeLibFunc((short)64)]
        public virtual extern void SetBeforeModify();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        [DispId(1610743818)]
        public virtual extern void SetModified();
        /// <summary>
        /// Explicit implementation used only when Clone is called through the IClone interface; it
        /// reaches the same COM object as the public Clone above.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritConstants.IClone.Clone();
        /// <summary>
        /// IPersistStream member that reports the CLSID the stream data belongs to, so a loader can
        /// create the right class before calling Load.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// Declared void, so a successful call carries no value back; a failing HRESULT is raised
        /// as an exception, as with the other members here.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        /// <summary>
        /// Under the IPersistStream contract the stream is read from its current position and
        /// should hold data written by Save for this class.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In(), MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// A nonzero fClearDirty asks the object to reset its dirty state after writing; zero
        /// leaves that state as it was.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In(), MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);
        /// <summary>
        /// Returns an upper bound on the bytes Save would write, which lets a caller size a stream
        /// before saving.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        /// <summary>
        /// Unlike Box3D, this takes a view matrix, so the box computed in native code is tied to
        /// the given view.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Box2D([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Box3D([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        /// <summary>
        /// The native result is converted to a managed bool; Completely is passed through unchanged
        /// to the native test.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool InBox([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In()] bool Completely);
        /// <summary>
        /// pMask is a ref parameter marked In and Out, so the caller's MASK128 value is sent in and
        /// the native value is copied back into the same variable.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Mask([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In(), Out()] ref EspritGraphicsIO.MASK128 pMask);
        /// <summary>
        /// The native SAFEARRAY of VT_RECORD items is converted to a managed Array whose elements
        /// are DIGITIZEITEM structures, so callers cast or iterate it as such.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(EspritGraphicsIO.DIGITIZEITEM))]
        public virtual extern Array DigitizeAllPoints([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In()] double MaxDistance);
        /// <summary>
        /// pChild is marshalled as IDispatch, so any COM-visible object can be passed in.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool HasThisChild([In(), MarshalAs(UnmanagedType.IDispatch)] object pChild);
    }

    /// <summary>Class ComGeoListClass </summary>
    [TypeLibType((short)(2)), ClassInterface((short)(0)), Guid("71412276-AAAD-4006-8BE3-7F9928E7258A")]
    [ComImport()]
    public class ComGeoListClass :
        IComGeoList,
        ComGeoList,
        EspritConstants.IClone,
        EspritGeometryBase.IManipulation,
        IPersistStream,
        EspritGraphicsIO.IDisplay,
        EspritGraphicsIO.IDigitize,
        EspritGeometryBase.IRelationship,
        System.Collections.IEnumerable 
    {
        /// <summary>
        /// Items are passed as the base geometry interface, so any object implementing it can be
        /// added.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void Add([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pIComGeoBase);
        /// <summary>
        /// Read-only; each read is a call into the COM object, so its value can change as Add,
        /// Insert and Remove run.
        /// </summary>
        [DispId(2)]
        public virtual extern int Count { [MethodImplAttribute(MethodImplOptions.InternalCall), DispId(2)] get; }
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Remove([In()] int Index);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void RemoveAll();
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM and TypeLibFunc 1 is FRestricted, the standard marking for a
        /// COM enumerator; the custom marshaler wraps the returned IEnumVARIANT as an IEnumerator,
        /// which lets foreach walk the list and yield each item as object.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)1)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        /// <summary>
        /// The new item goes ahead of the item currently at InsertBeforeIndex; the index convention
        /// is the native list's.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Insert([In()] int InsertBeforeIndex, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pIComGeoBase);
        /// <summary>
        /// Public Clone serves calls on the class and through IClone; the explicit declaration
        /// below serves callers holding an IManipulation reference.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();
        /// <summary>
        /// Each transform below returns its result as an IDispatch object, and its Copy flag is
        /// passed unchanged to the native code.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In()] bool Copy);
        /// <summary>
        /// Takes a point as the centre of symmetry, where SymmetryByLine takes a line and Mirror a
        /// matrix.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByPoint([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In()] bool Copy);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByLine([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In()] bool Copy);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Mirror([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In()] bool Copy);
        /// <summary>
        /// Takes only a matrix and no Copy flag, as does ProjectW.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectZ([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectW([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        /// <summary>
        /// Angle is passed as a raw double with no unit conversion; fCopy plays the same role as
        /// the Copy flags of the other transforms.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Rotate([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In()] double Angle, [In()] bool fCopy);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Translate([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In()] bool Copy);
        /// <summary>
        /// Applies one Factor to every axis; ScaleXYZ takes a separate factor per axis and, unlike
        /// the other transforms, has no Copy flag.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Scale([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In()] double Factor, [In()] bool Copy);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ScaleXYZ([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In()] double FactorX, [In()] double FactorY, [In()] double FactorZ);
        /// <summary>
        /// The persistence, display, digitizing and relationship members from here on match those
        /// of ComFreeFormFeatureElementClass one for one, and the notes given there hold here too.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In(), MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In(), MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Box2D([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Box3D([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool InBox([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In()] bool Completely);
        /// <summary>
        /// As in the element class, the MASK128 value is sent in and the native value is copied
        /// back through the ref parameter.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Mask([In(), MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In(), Out()] ref EspritGraphicsIO.MASK128 pMask);
        /// <summary>
        /// The result arrives as a managed Array of DIGITIZEITEM structures converted from a
        /// SAFEARRAY of records.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(EspritGraphicsIO.DIGITIZEITEM))]
        public virtual extern Array DigitizeAllPoints([In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In(), MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In()] double MaxDistance);
        /// <summary>
        /// Any COM-visible object can be passed as pChild because it is marshalled as IDispatch;
        /// the answer is converted to a managed bool.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool HasThisChild([In(), MarshalAs(UnmanagedType.IDispatch)] object pChild);
    }
}
