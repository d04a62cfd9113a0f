/*
 * Declares a hidden, restricted COM interface that is reached only through its vtable
 * (InterfaceIsIUnknown), so its DispIds go unused at run time and declaration order is the binding
 * contract. It exposes a feature's stored attributes through set, has and get methods, where each
 * get returns a bool and delivers the value through an out parameter. Boolean flags use set and is
 * or has methods instead. Raw attribute buffers pass as IntPtr arguments to readAttr,
 * readAttrLegacy and writeAttr.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EspritFeatures;

/// <summary>
/// A managed cast to IFeature2 runs QueryInterface with this Guid, and the cast throws
/// InvalidCastException if the native object does not implement it.
/// </summary>
[Guid("A2BC3699-B1F9-4B86-B19B-2044F235C67E")]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FRestricted | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
[ComImport]
public interface IFeature2
{
  /// <summary>
  /// The IntPtr crosses with no marshaling, so the caller must pass a pointer the native method
  /// accepts and keep that memory valid until the call returns.
  /// </summary>
  [DispId(1610678272)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void readAttr([In] IntPtr __MIDL__IFeature20000);

  [DispId(1610678273)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void readAttrLegacy([In] IntPtr __MIDL__IFeature20001);

  [DispId(1610678274)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void writeAttr([In] IntPtr __MIDL__IFeature20002);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678275)]
  void setFeature2Type([In] int __MIDL__IFeature20003);

  /// <summary>
  /// Without PreserveSig the bool is the native retval, which COM interop marshals as a
  /// VARIANT_BOOL by default; a failing HRESULT throws instead of producing false.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678276)]
  bool hasFeature2Type();

  /// <summary>
  /// The marshaler unpacks both the bool retval and the int out value from this single call.
  /// </summary>
  [DispId(1610678277)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool getFeature2Type(out int __MIDL__IFeature20005);

  [DispId(1610678278)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setWorkPlaneNumber([In] int __MIDL__IFeature20007);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678279)]
  bool hasWorkPlaneNumber();

  [DispId(1610678280)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool getWorkPlaneNumber(out int __MIDL__IFeature20009);

  /// <summary>
  /// Unlike the other attributes, the work plane index has no has method; setHasWorkPlaneIndex sets
  /// its bool separately from this value.
  /// </summary>
  [DispId(1610678281)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setWorkPlaneIndex([In] int __MIDL__IFeature20011);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678282)]
  bool getWorkPlaneIndex(out int __MIDL__IFeature20012);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678283)]
  void setHasWorkPlaneIndex([In] bool __MIDL__IFeature20014);

  [DispId(1610678284)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setWorkShiftNumber([In] int __MIDL__IFeature20015);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678285)]
  bool hasWorkShiftNumber();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678286)]
  bool getWorkShiftNumber(out int __MIDL__IFeature20017);

  /// <summary>
  /// The name crosses as a BSTR in both directions; the marshaler allocates and frees it, and a
  /// null string is sent as a null BSTR.
  /// </summary>
  [DispId(1610678287)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setName([In][MarshalAs(UnmanagedType.BStr)] string __MIDL__IFeature20019);

  [DispId(1610678288)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool hasName();

  [DispId(1610678289)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool getName([MarshalAs(UnmanagedType.BStr)] out string __MIDL__IFeature20021);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678290)]
  void setTolerance([In] double __MIDL__IFeature20023);

  [DispId(1610678291)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool hasTolerance();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678292)]
  bool getTolerance(out double __MIDL__IFeature20025);

  /// <summary>
  /// From here on, every flag is a set method paired with an is or has method that returns the bool
  /// directly, with no out parameter.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678293)]
  void setAutoName([In] bool __MIDL__IFeature20027);

  [DispId(1610678294)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool isAutoName();

  [DispId(1610678295)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setArrow([In] bool __MIDL__IFeature20029);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678296)]
  bool hasArrow();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678297)]
  void setSuppressed([In] bool __MIDL__IFeature20031);

  [DispId(1610678298)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  bool isSuppressed();

  [DispId(1610678299)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setInconsistent([In] bool __MIDL__IFeature20033);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678300)]
  bool isInconsistent();

  [DispId(1610678301)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void SetChild([In] bool __MIDL__IFeature20035);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678302)]
  bool IsChild();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678303)]
  void setCustomColored([In] bool __MIDL__IFeature20037);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678304)]
  bool isCustomColored();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610678305)]
  bool isPossibleFeatureType([In] int __MIDL__IFeature20039);

  /// <summary>
  /// The returned IFeatureVolume2 is wrapped in a runtime callable wrapper, which releases the
  /// native reference when it is collected or passed to Marshal.ReleaseComObject.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [return: MarshalAs(UnmanagedType.Interface)]
  [DispId(1610678306)]
  IFeatureVolume2 VolumePtr();

  [DispId(1610678307)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  void setParenthood();
}
