/*
 * Declares a COM interface that passes a Segment to the server by interface pointer and removes
 * entries by the integer vbIndex.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [Guid("F90A9C55-9231-45E6-880B-02829FEADAEF")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface IAnnotationSegments
  {
    /// <summary>
    /// Unlike the VARIANT-indexed Remove methods elsewhere here, this one takes a plain int.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    void Remove([In] int vbIndex);

    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Add([In][MarshalAs(UnmanagedType.Interface)] Segment Seg);
  }
}
