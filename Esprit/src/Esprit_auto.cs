/*
 * Declares managed views of the COM interfaces for planes, points, segments, ruled features, an
 * STL model, a project-manager docking bar, a rules evaluator, and the collections that hold them,
 * so .NET code can call the COM server directly. None of the methods has a managed body. Each one
 * is marked for the runtime to forward the call through COM interop, with Guid fixing the
 * interface identity and DispId naming the dispatch member. The collections pair Add, Remove and
 * an enumerator, so callers create items through the collection and walk them with foreach. These
 * interfaces bind through vtables, so the order of the declared members must match the server's
 * layout.
 */
using EspritConstants;

using EspritGeometryBase;

using EspritProperties;

using EspritGraphicsIO;

using EspritFeatures;

using EspritComBase;

using System;

using System.Runtime.InteropServices;

using System.Collections;

using System.Runtime.CompilerServices;

using stdole;

using System.Reflection;

using System.Runtime.InteropServices.CustomMarshalers;

namespace Esprit
{
  /// <summary>
  /// Esprit.Plane
  /// </summary>
  [ComImport]
  [Guid("364CB1C4-8CBC-4654-A1AB-E516E5DD2A87"), TypeLibType((short)4288)]
  public partial interface IPlane
  {
    /// <summary>
    /// Fills a caller-allocated array, declared as 15 doubles and passed as a raw C-style pointer.
    /// The [Out] attribute makes the marshaler copy the server's values back into that array when
    /// the call returns.
    /// </summary>
    [DispId(1610743840), TypeLibFunc((short)64), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void GetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out] double[] Ele);

    /// <summary>
    /// The axis line travels as a COM interface pointer and the angle by value. The method returns
    /// nothing, so any effect is seen only through the plane object afterwards.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(30)]
    void Rotate([MarshalAs(UnmanagedType.Interface), In] Line RotateLine, [In] double Angle);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(31)]
    void RotateUVW([In] double UAngle, [In] double VAngle, [In] double WAngle);

    [DispId(32)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Translate([In] double X, [In] double Y, [In] double Z);

    [DispId(33)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Parallel([In] double X, [In] double Y, [In] double Z);

    /// <summary>
    /// The mirror plane is passed as an interface pointer, so it can be any Plane object obtained
    /// from this server, including one from the Planes collection.
    /// </summary>
    [DispId(34)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Mirror([MarshalAs(UnmanagedType.Interface), In] Plane MirrorPlane);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(35)]
    void Activate();
  }

  /// <summary>
  /// Esprit.Planes
  /// </summary>
  [TypeLibType((short)4288)]
  [Guid("D06DC678-EB2A-4F5B-A0B2-363E355FECF3")]
  [ComImport]
  public partial interface IPlanes : IEnumerable
  {
    /// <summary>
    /// The name is marshaled as a BSTR. The new plane comes back wrapped in a runtime callable
    /// wrapper, which holds the COM object alive until it is released.
    /// </summary>
    [DispId(1)]
    [return: MarshalAs(UnmanagedType.Interface)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    Plane Add([In][MarshalAs(UnmanagedType.BStr)] string Name);

    /// <summary>
    /// The argument is marshaled as a VARIANT, so a string name or an integer index can both be
    /// passed through the same object parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(3)]
    void Remove([In][MarshalAs(UnmanagedType.Struct)] object NameOrIndex);

    /// <summary>
    /// DispId -4 is the standard new-enum member. The custom marshaler turns the server's
    /// IEnumVARIANT into an IEnumerator, so foreach works, and each item arrives as object and must
    /// be cast.
    /// </summary>
    [TypeLibFunc((short)1)]
    [DispId(-4)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof (EnumeratorToEnumVariantMarshaler))]
    IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Esprit.Point
  /// </summary>
  [Guid("F325553B-9037-4C99-B736-964A31DEA03A"), TypeLibType((short)4288)]
  [ComImport]
  [DefaultMember("data")]
  public partial interface IPoint : IGraphicObject
  {
    /// <summary>
    /// Declared like the plane's GetElement. SetElement below takes an array in the same 15-element
    /// form, so an array read here can be edited and written back.
    /// </summary>
    [DispId(1610743820)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    void GetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out] double[] Ele);

    [DispId(1610743821)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    void SetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), In] double[] Ele);

    /// <summary>
    /// Uses DispId 25, the same as FireProgrammableEvent on the ruled feature, STL model and
    /// segment, so a late-bound caller reaches it by the same id on each.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(25)]
    void FireProgrammableEvent();

    /// <summary>
    /// Returns the three coordinates through out parameters, avoiding the 15-element array when
    /// only the position is needed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(103)]
    void GetXyz(out double px, out double py, out double pz);

    [DispId(104)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void SetXyz([In] double X, [In] double Y, [In] double Z);
  }

  /// <summary>
  /// InterfaceType 1 makes this an IUnknown-only interface. It has no DispIds and cannot be called
  /// late-bound, and its three members map to vtable slots in exactly this order.
  /// </summary>
  [Guid("E6F3C264-F71B-42C2-9B04-95765F8917EF"), InterfaceType((short)1), TypeLibType((short)16)]
  [ComImport]
  public interface IPointInternal
  {
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void GetXyz(out double px, out double py, out double pz);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void SetXyz([In] double X, [In] double Y, [In] double Z);

    /// <summary>
    /// Passes a raw pointer that the server may read and write. The caller must allocate that
    /// memory and keep it valid for the whole call, because nothing here declares its size or
    /// layout.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void GetCXyz([Out][In] IntPtr Pt);
  }

  /// <summary>
  /// Esprit.Points
  /// </summary>
  [TypeLibType((short)4288)]
  [Guid("6B5C1181-00AF-4815-A6CE-16F6BC1B87D9")]
  [ComImport]
  public interface IPoints : IEnumerable
  {
    /// <summary>
    /// Each coordinate is sent as an 8-byte double by value, and the created Point is returned as
    /// an interface.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    Point Add([In][MarshalAs(UnmanagedType.R8)] double X, [MarshalAs(UnmanagedType.R8)] double Y, [MarshalAs(UnmanagedType.R8)] double Z);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(3)]
    void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof (EnumeratorToEnumVariantMarshaler))]
    [DispId(-4)]
    [TypeLibFunc((short)1)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Esprit.ProjectManager
  /// </summary>
  [Guid("69C7DFAD-DC52-4E7C-9320-1F1D5AC2875C"), TypeLibType((short)4288), ComImport]
  public partial interface IProjectManager : IDockingBar
  {
    /// <summary>
    /// Every argument is an optional VARIANT, so callers can supply only the dimensions they want.
    /// Omitted ones cross as missing values, not as zero.
    /// </summary>
    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Move([In][MarshalAs(UnmanagedType.Struct), Optional] object Left, [MarshalAs(UnmanagedType.Struct), In, Optional] object Top, [MarshalAs(UnmanagedType.Struct), In, Optional] object Width, [MarshalAs(UnmanagedType.Struct), Optional, In] object Height);

    [DispId(8)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Dock([In] espToolBarPosition DockLocation);

    /// <summary>
    /// Takes Top before Left, the reverse of Move's Left-then-Top order, so arguments copied
    /// between the two calls must be swapped.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(9)]
    void Float([In][MarshalAs(UnmanagedType.I4)] int Top, [MarshalAs(UnmanagedType.I4), In] int Left);
  }

  /// <summary>
  /// Esprit.RuleFeature
  /// </summary>
  [Guid("81CBD328-EE7A-4539-97D1-2AB80E0272E6"), TypeLibType((short)4288), ComImport]
  public interface IRuledFeature : IFeature, IEnumerable
  {
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    [DispId(1610743820)]
    void GetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out] double[] Ele);

    [DispId(1610743821)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    void SetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), In] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void FireProgrammableEvent();

    /// <summary>
    /// Appends one feature element, passed as an interface pointer. Insert below places an element
    /// at a chosen position instead.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(201)]
    void Add([MarshalAs(UnmanagedType.Interface), In] ComFeatureElement pIComFeatureElement);

    /// <summary>
    /// Unlike the collection Remove methods, which take a VARIANT, this one accepts only a 32-bit
    /// integer index, so elements cannot be removed by name.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(203)]
    void Remove([In][MarshalAs(UnmanagedType.I4)] int Index);

    [DispId(204)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void RemoveAll();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(-4), TypeLibFunc((short)1)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof (EnumeratorToEnumVariantMarshaler))]
    IEnumerator GetEnumerator();

    /// <summary>
    /// The new element goes in before the element at InsertBeforeIndex. The index is marshaled as a
    /// 32-bit integer, like the one Remove takes.
    /// </summary>
    [DispId(205)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Insert([MarshalAs(UnmanagedType.I4), In] int InsertBeforeIndex, [MarshalAs(UnmanagedType.Interface), In] ComFeatureElement pIComFeatureElement);

    /// <summary>
    /// The enum selects which end is wanted and is sent as a 32-bit integer. The end is returned as
    /// a Point object, not as raw coordinates.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(251)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Point Extremity([MarshalAs(UnmanagedType.I4), In] espExtremityType ExtModif);
  }

  /// <summary>
  /// Esprit.RuledFeatures
  /// </summary>
  [Guid("E7F0BB9C-79BC-4363-A892-59EF06DF66D2"), TypeLibType((short)4288)]
  [ComImport]
  public interface IRuledFeatures : IEnumerable
  {
    /// <summary>
    /// Takes the index as a VARIANT, like the other collection Remove methods.
    /// </summary>
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof (EnumeratorToEnumVariantMarshaler))]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)1)]
    IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Esprit.rulesManager
  /// </summary>
  [TypeLibType((short)4288), Guid("FAD7CC5E-6E60-4BA8-A013-5A8BF2AEC7C4")]
  [ComImport]
  public interface IRulesManager
  {
    /// <summary>
    /// Sends the expression text as a BSTR. The result returns as a VARIANT unwrapped to object, so
    /// its runtime type depends on what the server produced and callers must test it before
    /// casting.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Struct)]
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    object Evaluate([MarshalAs(UnmanagedType.BStr), In] string str);
  }

  /// <summary>
  /// Esprit.STLModel
  /// </summary>
  [TypeLibType((short)4288)]
  [ComImport]
  [Guid("E9F134A9-D6CB-4BF1-B3CD-5B34EAAF4D06")]
  public interface ISTL_Model : IGraphicObject
  {
    [DispId(1610743820)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    void GetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out] double[] Ele);

    [DispId(1610743821)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc((short)64)]
    void SetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), In] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void FireProgrammableEvent();

    /// <summary>
    /// Returns a SAFEARRAY of records typed as SOLID_INTERSECTION_ITEM, surfaced as a plain Array.
    /// Callers cast it or index its elements as that struct, and the array may be empty when the
    /// line misses the model.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(101)]
    [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof (SOLID_INTERSECTION_ITEM))]
    Array LineIntersect([In][MarshalAs(UnmanagedType.Interface)] IComLine Line);
  }

  /// <summary>
  /// Esprit.Segment
  /// </summary>
  [DefaultMember("data")]
  [ComImport]
  [Guid("F4C12C01-CCE2-408C-9B22-74A15219E02B")]
  [TypeLibType((short)4288)]
  public partial interface ISegment : IGraphicObject
  {
    [DispId(1610743820)]
    [TypeLibFunc((short)64)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void GetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out] double[] Ele);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743821)]
    [TypeLibFunc((short)64)]
    void SetElement([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), In] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void FireProgrammableEvent();

    /// <summary>
    /// Same contract as the ruled feature's Extremity: an enum sent as a 32-bit integer picks the
    /// end, which comes back as a Point.
    /// </summary>
    [DispId(106)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Point Extremity([In][MarshalAs(UnmanagedType.I4)] espExtremityType ExtModif);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(108)]
    void Reverse();

    /// <summary>
    /// PointAlong maps a length to a point, and LengthAlong below maps a point back to a length, so
    /// the two work as inverse lookups along the segment.
    /// </summary>
    [DispId(109)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Point PointAlong([MarshalAs(UnmanagedType.R8), In] double Length);

    [DispId(110)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    double LengthAlong([In][MarshalAs(UnmanagedType.Interface)] Point Pt);
  }

  /// <summary>
  /// Esprit.Segments
  /// </summary>
  [Guid("2769CD06-6B14-4D43-853A-E765CA403C54"), TypeLibType((short)4288)]
  [ComImport]
  public partial interface ISegments : IEnumerable
  {
    /// <summary>
    /// Both end points are passed as Point interface pointers, which can come from the Points
    /// collection. The created Segment is returned.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Segment Add([In][MarshalAs(UnmanagedType.Interface)] Point StartPoint, [In][MarshalAs(UnmanagedType.Interface)] Point EndPoint);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(3)]
    void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

    /// <summary>
    /// Works like the other enumerators: the custom marshaler adapts the COM enumerator so foreach
    /// yields Segment objects typed as object.
    /// </summary>
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof (EnumeratorToEnumVariantMarshaler))]
    [TypeLibFunc((short)1)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    IEnumerator GetEnumerator();
  }
}
