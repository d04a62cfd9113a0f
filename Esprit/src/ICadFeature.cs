/*
 * Declares the dual COM interface of a CAD feature. It reads pattern feature names by count and
 * index and keeps a list of integer solid ids that can be added, removed singly or cleared.
 */
namespace Esprit
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Reflection;

  [Guid("6916EFFF-5343-4BC1-8E9D-A738C3B91361")]
  [DefaultMember("Name")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
  [ComImport]
  public interface ICadFeature
  {
    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    int GetPatternFeatureCount();

    /// <summary>
    /// Pair this with GetPatternFeatureCount to loop over the indexes; the name returns as a BSTR
    /// that is copied into a managed string.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(8)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string GetPatternFeatureName([In] int Index);

    [DispId(10)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void AddSolidId([In] int SolidId);

    /// <summary>
    /// This takes a position in the list, not a solid id as AddSolidId does.
    /// </summary>
    [DispId(11)]
    [MethodImpl(MethodImplOptions.InternalCall)]
    void RemoveSolidId([In] int Index);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(12)]
    void RemoveAllSolidIds();
  }
}
