/*
 * Declares a COM interface that hands graphic objects to the server by interface pointer and
 * removes them by the integer vbIndex.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [Guid("83C93083-96CF-49F0-80C6-6AD23C05FC9E")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface IArrowedObjects
  {
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(3)]
    void Remove([In] int vbIndex);

    /// <summary>
    /// The parameter is typed as IGraphicObject, so an object of any interface deriving from it,
    /// such as IArc, can be passed.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Add([In][MarshalAs(UnmanagedType.Interface)] IGraphicObject pSegArc);
  }
}
