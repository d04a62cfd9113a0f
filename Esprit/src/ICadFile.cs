/*
 * Declares the dual COM interface of a CAD file, with Update and Restore calls and a SolidIds
 * getter that takes an argument.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [Guid("B5E2FFB9-7E26-4A7D-9306-736C3BB26F3C")]
  [ComImport]
  public interface ICadFile
  {
    [DispId(8)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void Update();

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(13)]
    void Restore();

    /// <summary>
    /// SpecialName marks get_SolidIds as the accessor of a property with a parameter, which C#
    /// cannot declare as an ordinary property; the result arrives as a SAFEARRAY surfaced as
    /// System.Array.
    /// </summary>
    [DispId(15)]
    [SpecialName]
    [MethodImpl(MethodImplOptions.InternalCall)]
    Array get_SolidIds([In] bool IncludeChildren);
  }
}
