/*
 * Declares the COM dual interface for an ordered list of ComGeoBase geometry objects, with add,
 * insert-before-index, remove, remove-all, count and foreach enumeration. The runtime forwards
 * every call to the COM object, and it binds members to vtable slots by declaration order, so the
 * order shown must not change.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritFeatures;

[Guid("D31E8F39-45C0-494F-9CAC-4D094744ACAE")]
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
public interface IComGeoList : System.Collections.IEnumerable
{
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1)]
  void Add([In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pIComGeoBase);

  [DispId(2)]
  int Count
  {
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(2)]
    get;
  }

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(3)]
  void Remove([In] int Index);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(4)]
  void RemoveAll();

  /// <summary>
  /// DispId -4 is the standard COM new-enum id, and the custom marshaler wraps the returned
  /// IEnumVARIANT as an IEnumerator for foreach.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(-4)]
  [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
  [TypeLibFunc((short) 1)]
  System.Collections.IEnumerator GetEnumerator();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(5)]
  void Insert([In] int InsertBeforeIndex, [In][MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pIComGeoBase);
}
