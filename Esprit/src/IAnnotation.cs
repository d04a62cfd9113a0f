/*
 * Declares a dual COM interface for annotation graphic objects. It restates only the element
 * accessors and FireProgrammableEvent, each under the same DispId as in Hatch, so late-bound calls
 * by DispId reach the matching members.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [Guid("3F4030A7-EC9B-4541-B264-B539EBC58667")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface IAnnotation : IGraphicObject
  {
    /// <summary>
    /// Fills a caller-supplied array marshalled with SizeConst 15; the FHidden flag keeps it out of
    /// browsers.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [TypeLibFunc((short) 0x40)]
    [DispId(0x6002000C)]
    void GetElement(
      [Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    [DispId(0x6002000D)]
    [TypeLibFunc((short) 0x40)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void SetElement(
      [In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    [DispId(25)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void FireProgrammableEvent();
  }
}
