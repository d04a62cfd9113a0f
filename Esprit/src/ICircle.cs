/*
 * Declares the dual COM interface for circle graphic objects. It restates the element accessors
 * and FireProgrammableEvent under the same DispIds that Hatch, IAnnotation and IArc use, so
 * late-bound calls by DispId reach them alike.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Reflection;

  [Guid("28BCFD7E-13E9-466D-9A76-AC4355DFE335")]
  [DefaultMember("data")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface ICircle : IGraphicObject
  {
    /// <summary>
    /// Fills a caller-supplied array of doubles marshalled with SizeConst 15 and hidden from
    /// browsers by FHidden.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000C)]
    void GetElement(
      [Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// Sends the array to the server in the same layout as GetElement; as [In] only, it is not
    /// copied back.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000D)]
    void SetElement(
      [In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void FireProgrammableEvent();
  }
}
