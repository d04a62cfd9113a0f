/*
 * Declares the dual COM collection interface for CAD features. Its members add, remove, look up
 * and enumerate CadFeature objects, build a new CadFeatures collection from faces, and fetch
 * property objects as IDispatch. Every call runs in the server, and the returned interface
 * pointers are wrapped by the runtime.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Collections;

  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("0120E475-1C1D-4EB9-B2DB-6155D977BA54")]
  [ComImport]
  public interface ICadFeatures : IEnumerable
  {
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Add(
      [MarshalAs(UnmanagedType.Interface), In] CadFeature pItem);

    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

    /// <summary>
    /// DispId -4 is the COM enumerator, which the custom marshaler wraps as IEnumerator so that
    /// foreach works.
    /// </summary>
    [TypeLibFunc((short) 1)]
    [DispId(-4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    IEnumerator GetEnumerator();

    /// <summary>
    /// The faces travel as a SAFEARRAY passed by reference, and [In] keeps the marshaller from
    /// copying changes back to the caller's variable.
    /// </summary>
    [DispId(6)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    CadFeatures GetCadFeaturesFromFaces(
      [In] ref Array Faces);

    /// <summary>
    /// Returned as IDispatch and typed as object, so its members are read late-bound, as with
    /// GetCommonProperties.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(7)]
    object GetNonVariantProperties();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [DispId(8)]
    object GetCommonProperties();

    /// <summary>
    /// Takes a second collection through pAllCadFeatures, passed as an interface pointer.
    /// </summary>
    [DispId(9)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void PropagatePatternFeatures(
      [In][MarshalAs(UnmanagedType.Interface)] CadFeatures pAllCadFeatures);

    [DispId(10)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void RemovePatternFeatures();

    /// <summary>
    /// The name is sent as a BSTR, and the match comes back as a CadFeature interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(11)]
    [return: MarshalAs(UnmanagedType.Interface)]
    CadFeature LookUpByName(
      [MarshalAs(UnmanagedType.BStr), In] string Name);

    [DispId(12)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void RemoveAll();
  }
}
