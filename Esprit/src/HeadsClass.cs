/*
 * Declares the creatable COM class (FCanCreate) behind the heads collection, so new HeadsClass()
 * activates the server's coclass by its Guid. Because of ClassInterfaceType.None no class
 * interface is generated, and callers work through IHeads, Heads or IEnumerable.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;

  [ClassInterface(ClassInterfaceType.None)]
  [ComImport]
  [Guid("6A726D25-A200-41A7-9CF9-203FEF359895")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  public partial class HeadsClass : IHeads, Heads, IEnumerable
  {
    /// <summary>
    /// Takes no arguments and returns the Head the server adds.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1)]
    [return: MarshalAs(UnmanagedType.Interface)]
    public virtual extern Head Add();

    /// <summary>
    /// The index is marshalled as a VARIANT, so its managed type must be convertible to one.
    /// </summary>
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

    /// <summary>
    /// DispId -4 marks the COM enumerator, which the custom marshaler wraps as IEnumerator so that
    /// foreach works; TypeLibFunc 1 is FRestricted.
    /// </summary>
    [TypeLibFunc((short) 1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(-4)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    public virtual extern IEnumerator GetEnumerator();
  }
}
