/*
 * Declares the dual COM collection interface for CAD files. It removes entries by VARIANT index,
 * enumerates them with foreach, and tests the membership or position of a CadFile passed as an
 * interface pointer.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;

  [Guid("5E20C97D-64D7-4CBB-B6C6-E6096CA1C692")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface ICadFiles : IEnumerable
  {
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

    /// <summary>
    /// DispId -4 is the COM enumerator, which the custom marshaler converts from IEnumVARIANT into
    /// IEnumerator.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [TypeLibFunc((short) 1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(-4)]
    IEnumerator GetEnumerator();

    /// <summary>
    /// Takes the same interface pointer as IndexOf but answers only whether the file is present.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(7)]
    bool Contains([In][MarshalAs(UnmanagedType.Interface)] CadFile pObj);

    /// <summary>
    /// The server computes the position, and the int comes back as the return value.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(8)]
    int IndexOf([In][MarshalAs(UnmanagedType.Interface)] CadFile pObj);
  }
}
