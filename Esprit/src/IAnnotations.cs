/*
 * Declares a dual COM interface for an annotations collection. Three Add methods return Notes,
 * Leader or Dimension objects as interface pointers, and Remove takes a VARIANT index.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [Guid("18B16EB5-1BCA-4AF7-BD81-A0F4564C1414")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface IAnnotations
  {
    /// <summary>
    /// The index is marshalled as a VARIANT, so any value convertible to one can be passed.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(5)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Notes AddNotes();

    /// <summary>
    /// This is the only one of the three Add methods that takes arguments: two Point interface
    /// pointers.
    /// </summary>
    [DispId(6)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Leader AddLeader(
      [In][MarshalAs(UnmanagedType.Interface)] Point Pt1, 
      [MarshalAs(UnmanagedType.Interface), In] Point Pt2);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(7)]
    [return: MarshalAs(UnmanagedType.Interface)]
    Dimension AddDimension();
  }
}
