/*
 * Declares the dual COM interface for arc graphic objects. Besides the element accessors shared
 * with the other graphic-object interfaces, it returns end Points, and PointAlong and LengthAlong
 * convert in opposite directions between a double length and a Point on the arc.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Reflection;

  [Guid("DA611C72-D3C6-4A2B-B16A-80562EEFF042")]
  [DefaultMember("data")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public partial interface IArc : IGraphicObject
  {
    [DispId(0x6002000C)]
    [TypeLibFunc((short) 0x40)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000D)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void SetElement(
      [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15), In] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void FireProgrammableEvent();

    /// <summary>
    /// The espExtremityType value chooses which extremity comes back, as a Point interface pointer.
    /// </summary>
    [DispId(112)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Point Extremity([In] EspritConstants.espExtremityType ExtModif);

    [DispId(116)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Reverse();

    /// <summary>
    /// Takes a length as a double and returns a Point, while LengthAlong maps a Point back to a
    /// double.
    /// </summary>
    [DispId(117)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Point PointAlong([In] double Length);

    /// <summary>
    /// The Point is passed as an interface pointer, and the server computes the length.
    /// </summary>
    [DispId(121)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    double LengthAlong([In][MarshalAs(UnmanagedType.Interface)] Point Pt);
  }
}
