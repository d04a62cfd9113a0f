/*
 * Declares the dual COM collection interface for arcs. Add sends a center Point, a radius and
 * start and end angles to the server and returns the resulting Arc, Remove takes a VARIANT index,
 * and GetEnumerator lets foreach walk the collection.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;

  [Guid("6621B3B9-40CA-4267-AD9B-589C9C002088")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface IArcs : IEnumerable
  {
    [return: MarshalAs(UnmanagedType.Interface)]
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    Arc Add(
      [In][MarshalAs(UnmanagedType.Interface)] Point CenterPoint, 
      [In] double Radius, 
      [In] double StartAngle, 
      [In] double EndAngle);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

    /// <summary>
    /// DispId -4 is the COM enumerator, which the custom marshaler converts from IEnumVARIANT into
    /// the IEnumerator that foreach uses.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(-4)]
    [TypeLibFunc((short) 1)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    IEnumerator GetEnumerator();
  }
}
