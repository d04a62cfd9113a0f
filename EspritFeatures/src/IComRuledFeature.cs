/*
 * Declares the COM dual interface of a ruled feature: an ordered collection of ComFeatureElement
 * items plus machining data such as work plane, cut side, lead-in and lead-out points, bridges and
 * material removal, and read-only measures such as area, length, depth and bounding box. Every
 * member is a runtime call into the native object, and no value is computed in managed code.
 * Elements are edited through Add, Insert, Remove and RemoveAll and read back through the indexer
 * or the enumerator. The runtime maps members to vtable slots by declaration order rather than by
 * DispId, so members must stay in the order shown.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritGeometryBase;
namespace EspritFeatures;

[Guid("F8CD3A37-B584-4AA4-B498-E4F49BE2FF15")]
[ComImport]
[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
public interface IComRuledFeature : EspritFeatures.IComFeature
{
  /// <summary>
  /// FeatureType comes first although its DispId is 6, because slot order follows declaration;
  /// DispIds 0 to 5 belong to the indexer and collection members further down.
  /// </summary>
  [DispId(6)]
  geoFeatureType FeatureType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)] [param: In] set; }

  /// <summary>
  /// The copy comes back as a plain IDispatch object, so callers cast it to the interface they
  /// need.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(7)]
  [return: MarshalAs(UnmanagedType.IDispatch)]
  object Clone();

  [DispId(8)]
  int WorkCoordinateNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)] [param: In] set; }

  [DispId(9)]
  int WorkPlaneNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)] [param: In] set; }

  [DispId(10)]
  string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(10)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

  [DispId(11)]
  object CustomProperties { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IDispatch)] [DispId(11)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)] [param: In, MarshalAs(UnmanagedType.IDispatch)] set; }

  /// <summary>
  /// TypeLibFunc 64 marks this member, SetModified, PutPropertyValue, GetPropertyValue and
  /// FeaturePlane as hidden in type-library browsers, but they remain callable from managed code.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610743819)]
  [TypeLibFunc((short) 64)]
  void SetBeforeModify();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [TypeLibFunc((short) 64)]
  [DispId(1610743820)]
  void SetModified();

  /// <summary>
  /// UnmanagedType.Struct sends the object as a VARIANT, so boxed numbers, strings and null are
  /// converted by the marshaler; GetPropertyValue returns its value the same way.
  /// </summary>
  [TypeLibFunc((short) 64)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610743821)]
  void PutPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType, [In][MarshalAs(UnmanagedType.Struct)] object v);

  [TypeLibFunc((short) 64)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1610743822)]
  [return: MarshalAs(UnmanagedType.Struct)]
  object GetPropertyValue([In] EspritProperties.espReservedCustomPropertyType eType);

  [DispId(14)]
  IComMatrix FeaturePlane { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [TypeLibFunc((short) 64)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(14)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(14), TypeLibFunc((short) 64)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

  /// <summary>
  /// DispId 0 makes the indexer the COM default member, so late-bound callers can index the feature
  /// directly; each read is a separate call into the native object.
  /// </summary>
  [DispId(0)]
  EspritFeatures.ComFeatureElement this[[In] int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }

  /// <summary>
  /// The new modifier hides an inherited member of the same signature; a derived COM interface in
  /// .NET does not reuse its base interface's slots, so these redeclarations give this interface
  /// its own vtable entries.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(1)]
  new void Add([In][MarshalAs(UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);

  [DispId(2)]
  new int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)] get; }

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(3)]
  new void Remove([In] int Index);

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(4)]
  new void RemoveAll();

  /// <summary>
  /// TypeLibFunc 1 marks the enumerator as restricted, so it is hidden from script hosts, while
  /// DispId -4 still lets foreach walk the elements.
  /// </summary>
  [DispId(-4)]
  [TypeLibFunc((short) 1)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
  new System.Collections.IEnumerator GetEnumerator();

  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(5)]
  new void Insert([In] int InsertBeforeIndex, [In][MarshalAs(UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);

  [DispId(12)]
  IComPoint LeadInPoint { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(12)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(12)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

  [DispId(13)]
  IComPoint LeadOutPoint { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(13)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(13)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

  /// <summary>
  /// Area, IsClosed and the measures below are get-only, and each read crosses into the native
  /// object, so copy a value to a local when it is used repeatedly.
  /// </summary>
  [DispId(16)]
  double Area { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(16)] get; }

  [DispId(17)]
  bool IsClosed { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(17)] get; }

  /// <summary>
  /// CutSide and MaterialRemoval take EspritConstants enums, and the managed side passes any value
  /// through without checking that it is defined.
  /// </summary>
  [DispId(241)]
  EspritConstants.espOffsetSide CutSide { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(241)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(241)] [param: In] set; }

  [DispId(242)]
  double SmallestRadius { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(242)] get; }

  [DispId(244)]
  double MaxZ { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(244)] get; }

  [DispId(245)]
  double MinZ { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(245)] get; }

  [DispId(246)]
  double BoundingBoxLength { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(246)] get; }

  [DispId(247)]
  double BoundingBoxWidth { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(247)] get; }

  [DispId(248)]
  EspritConstants.espMaterialRemoval MaterialRemoval { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(248)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(248)] [param: In] set; }

  [DispId(249)]
  double Length { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(249)] get; }

  /// <summary>
  /// None of these members uses PreserveSig, so a failing HRESULT from the native object surfaces
  /// as an exception rather than as a return code.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [DispId(250)]
  void FixTangencies();

  /// <summary>
  /// ExtremityPoint and SnapPoint both name their selector parameter ExtModif but take different
  /// enums: geoExtremityType here and geoSnapType in SnapPoint.
  /// </summary>
  [DispId(251)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [return: MarshalAs(UnmanagedType.Interface)]
  IComPoint ExtremityPoint([In] geoExtremityType ExtModif);

  [DispId(252)]
  [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
  [return: MarshalAs(UnmanagedType.Interface)]
  IComPoint SnapPoint([In] geoSnapType ExtModif);

  [DispId(253)]
  ComBridges Bridges { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] [DispId(253)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(253)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

  /// <summary>
  /// LandDepth can be set from managed code, while Depth below has only a getter.
  /// </summary>
  [DispId(20)]
  double LandDepth { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(20)] [param: In] set; }

  [DispId(21)]
  double Depth { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(21)] get; }
}
