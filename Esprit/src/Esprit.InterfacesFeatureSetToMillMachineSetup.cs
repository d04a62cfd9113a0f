/*
 * Declares the COM interop interfaces that managed code uses to call a native object model:
 * feature sets, free-form features, graphic objects and their collections, groups, heads, layers,
 * lines, a GUI surface, and lathe and mill machine setups. Each interface is a ComImport
 * declaration tied to its Guid, and every call is routed by the runtime to the native object.
 * Strings cross as BSTRs, loosely typed arguments as VARIANTs, objects as IDispatch, IUnknown or
 * interface pointers, and element data as fixed double arrays. Collections expose DISPID_NEWENUM
 * so foreach walks the native enumerator. Derived interfaces restate their inherited members with
 * new so that the managed slot order matches the native one.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EspritComBase;
using EspritConstants;
using EspritFeatures;
using EspritGeometryBase;
using EspritGraphicsIO;

namespace Esprit
{
	[ComImport]
	[Guid("7973FBC5-0796-4F77-BE66-2419F0EFA988")]
	[TypeLibType(4288)]
	public partial interface IFeatureSet : IFeature
	{
		/// <summary>
		/// Redeclared with new because a ComImport interface does not take on its base's slots. The
		/// inherited members must come first, in order, so that Add and Remove land on the right
		/// native methods. Reordering or inserting members here changes which native method each
		/// call reaches.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[TypeLibFunc(64)]
		new void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// The array goes to the native side as a C pointer, and SizeConst fixes its length at
		/// fifteen doubles. [In] copies it one way only, so nothing written natively comes back
		/// into Ele.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[TypeLibFunc(64)]
		new void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// Uses DispId 25, as IGraphicObject does, so late-bound callers reach the same member
		/// through either interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		new void FireProgrammableEvent();

		/// <summary>
		/// Marshaled as an interface pointer, so the argument must implement IGraphicObject or
		/// answer QueryInterface for it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(106)]
		void Add([In][MarshalAs(UnmanagedType.Interface)] IGraphicObject pIGraphicObject);

		/// <summary>
		/// Takes a plain int, unlike the VARIANT indexes of the collection Remove methods below.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(107)]
		void Remove([In] int Index);
	}
	[ComImport]
	[TypeLibType(4288)]
	[Guid("64D64494-84C8-4699-A6D8-767270B3821D")]
	public partial interface IFeatureSets : IEnumerable
	{
		/// <summary>
		/// Optional plus UnmanagedType.Struct sends FeatureType as a VARIANT. If C# leaves it off,
		/// Type.Missing is passed, which arrives natively as a missing-parameter VARIANT. The
		/// result is typed as the FeatureSet class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		FeatureSet Add([In][Optional][MarshalAs(UnmanagedType.Struct)] object FeatureType);

		/// <summary>
		/// Index is a VARIANT, so the marshaler converts whatever value is passed according to its
		/// runtime type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// DispId -4 is DISPID_NEWENUM. The custom marshaler wraps the native IEnumVARIANT as an
		/// IEnumerator so foreach works, and TypeLibFunc(1) marks the member restricted in the type
		/// library.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	[ComImport]
	[Guid("588C8065-2906-4FD1-876C-68CC9519F088")]
	[TypeLibType(4288)]
	public partial interface IFreeFormFeature : IFeature, IEnumerable
	{
		/// <summary>
		/// These three redeclared members are listed ahead of Add, Remove, RemoveAll and
		/// GetEnumerator so that all of them sit in the same slot order as the native interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[TypeLibFunc(64)]
		new void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[TypeLibFunc(64)]
		new void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		new void FireProgrammableEvent();

		/// <summary>
		/// GO crosses as IDispatch, and the element type enum crosses as its integer value. The
		/// result is typed as the ComFreeFormFeatureElement class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ComFreeFormFeatureElement Add([In][MarshalAs(UnmanagedType.IDispatch)] object GO, [In] espFreeFormElementType FreeFormFeatureElementType);

		/// <summary>
		/// Takes an int index, not a VARIANT as IFreeFormFeatures.Remove does.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		void Remove([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(204)]
		void RemoveAll();

		/// <summary>
		/// Redeclared with new so it takes the slot after RemoveAll instead of being satisfied by
		/// IEnumerable's managed member.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	/// <summary>
	/// Add takes no arguments and returns the FreeFormFeature class, while Remove takes a VARIANT
	/// index.
	/// </summary>
	[ComImport]
	[Guid("9A26FB2A-3332-457E-BE60-6F7E4CC3965A")]
	[TypeLibType(4288)]
	public interface IFreeFormFeatures : IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		FreeFormFeature Add();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	/// <summary>
	/// Has no base interface, so nothing is redeclared. EditTool and EditTechnology take IDispatch
	/// arguments, and EditWorkCoordinate takes the WorkCoordinate class as an interface pointer.
	/// </summary>
	[ComImport]
	[Guid("840BDCE1-D13F-465E-83AE-3243C1FCEC8D")]
	[TypeLibType(4288)]
	public interface IGUI
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		espGuiReturnVal EditTool([In][MarshalAs(UnmanagedType.IDispatch)] object Tool);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		espGuiReturnVal EditTechnology([In][MarshalAs(UnmanagedType.IDispatch)] object Tech);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		espGuiReturnVal EditMachineSetup();

		/// <summary>
		/// ResetCL is a bool, which default COM marshaling sends as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void NCCode([In] bool ResetCL);

		/// <summary>
		/// FileName is an out BSTR, so the caller passes it with out and receives a managed string.
		/// MergeOption and FileType are optional VARIANTs that may be left off, and the outcome
		/// comes back as an espFileOpenRetVal.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		espFileOpenRetVal OpenFile([MarshalAs(UnmanagedType.BStr)] out string FileName, [In][Optional][MarshalAs(UnmanagedType.Struct)] object MergeOption, [In][Optional][MarshalAs(UnmanagedType.Struct)] object FileType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		espGuiReturnVal EditWorkCoordinate([In][MarshalAs(UnmanagedType.Interface)] WorkCoordinate WorkCoordinate);

		/// <summary>
		/// Both indices are plain ints passed by value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		void EditStation([In] int turretIndex, [In] int stationIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(8)]
		void EditTurret([In] int turretIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(9)]
		void NCCodeAdvanced([In] bool ResetCL);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(10)]
		void NCCodeSettings();
	}
	[ComImport]
	[Guid("AB4D5FF3-17FB-4AE6-9BBB-D2FE25A02693")]
	[TypeLibType(4288)]
	public partial interface IGraphicObject
	{
		/// <summary>
		/// ILine, IFeatureSet and IFreeFormFeature restate these three members with the same
		/// DispIds. TypeLibFunc(64) is FHidden, which keeps the member out of browser lists but
		/// leaves it callable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[TypeLibFunc(64)]
		void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// [In] only: the fifteen doubles travel to the native side and are not copied back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[TypeLibFunc(64)]
		void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		void FireProgrammableEvent();
	}
	/// <summary>
	/// Exposes enumeration alone, so its content can be read with foreach but not changed through
	/// this interface.
	/// </summary>
	[ComImport]
	[Guid("4631990C-1845-4721-90B6-B0CDA3EE93A1")]
	[TypeLibType(4288)]
	public interface IGraphicsArray : IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	[ComImport]
	[Guid("E449A63A-468F-44F8-B179-ED15FE3DC42E")]
	[TypeLibType(4288)]
	public partial interface IGraphicsCollection : IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();

		/// <summary>
		/// pIComGeoBase crosses as a raw IUnknown, so any COM object can be passed. Whether the
		/// object is accepted is decided natively.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IGraphicObject Add([In][MarshalAs(UnmanagedType.IUnknown)] object pIComGeoBase);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In] int Index);

		/// <summary>
		/// Geos is a VARIANT passed by reference, so the native side may replace its contents. The
		/// result is a SAFEARRAY of IDispatch pointers that the marshaler returns as a managed
		/// Array.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
		Array AddElements([In][MarshalAs(UnmanagedType.Struct)] ref object Geos);

		/// <summary>
		/// Hidden in the type library, like GetElement. pUnk crosses as IUnknown.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743815)]
		[TypeLibFunc(64)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IGraphicObject FindComObject([In][MarshalAs(UnmanagedType.IUnknown)] object pUnk);

		/// <summary>
		/// Key crosses as a BSTR and goType as its integer value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		[return: MarshalAs(UnmanagedType.Interface)]
		IGraphicObject ItemByLookup([In] espGraphicObjectType goType, [In][MarshalAs(UnmanagedType.BStr)] string Key);
	}
	[ComImport]
	[Guid("BE358234-1792-44C0-A6DC-4AF800AF1268")]
	[TypeLibType(4288)]
	public partial interface IGroup
	{
		/// <summary>
		/// Both arguments are VARIANTs. DigitizeInformation is optional and becomes a
		/// missing-parameter VARIANT when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		void Add([In][MarshalAs(UnmanagedType.Struct)] object Item, [In][Optional][MarshalAs(UnmanagedType.Struct)] object DigitizeInformation);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(2)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object vIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Clear();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		void DeleteAll();

		/// <summary>
		/// Item crosses as IDispatch, and the position comes back as an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		int IndexOf([In][MarshalAs(UnmanagedType.IDispatch)] object Item);

		/// <summary>
		/// The result is a bool, which crosses as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(7)]
		bool Contains([In][MarshalAs(UnmanagedType.IDispatch)] object Item);
	}
	[ComImport]
	[Guid("C7C99611-C9CE-4B48-BAC9-BC801D37D03A")]
	[TypeLibType(4288)]
	public interface IGroupDisplay
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Reset();
	}
	[ComImport]
	[Guid("76760A7F-97F9-4023-A4D3-C1EF466117FB")]
	[TypeLibType(4288)]
	public partial interface IHeads : IEnumerable
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Esprit.Head Add();

		/// <summary>
		/// Index is a VARIANT, as in the other collection Remove methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	[ComImport]
	[Guid("BFFBB58D-B8F5-4794-A3EF-216222C64C92")]
	[TypeLibType(4288)]
	public partial interface ILatheMachineSetup
	{
		/// <summary>
		/// FileName is a BSTR. These DispIds, 211 and 212, differ from the 67 and 68 used by
		/// IMillMachineSetup, so late-bound code cannot assume the same IDs for the two setups.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(211)]
		void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(212)]
		void Open([In][MarshalAs(UnmanagedType.BStr)] string FileName);
	}
	[ComImport]
	[Guid("5B3577CA-AB75-40AF-8FF1-9E0C9982EAEF")]
	[TypeLibType(4288)]
	public partial interface ILayers : IEnumerable
	{
		/// <summary>
		/// Name crosses as a BSTR, and the result is the Esprit.Layer class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Esprit.Layer Add([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	/// <summary>
	/// Neither member here is an enumerator, so this collection cannot be walked with foreach.
	/// </summary>
	[ComImport]
	[Guid("224538D4-5364-4995-A86B-949B439033F1")]
	[TypeLibType(4288)]
	public interface ILeaderPoints
	{
		/// <summary>
		/// vbIndex is a plain int passed by value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In] int vbIndex);

		/// <summary>
		/// Pnt is the Point class, passed as an interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void Add([In][MarshalAs(UnmanagedType.Interface)] Point Pnt);
	}
	/// <summary>
	/// Adds no members beyond the three IGraphicObject ones it redeclares, which keeps calls made
	/// through ILine on the same native slots.
	/// </summary>
	[ComImport]
	[Guid("369F511A-A1E4-4260-8B87-6554279D3C09")]
	[TypeLibType(4288)]
	[DefaultMember("data")]
	public interface ILine : IGraphicObject
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743820)]
		[TypeLibFunc(64)]
		new void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743821)]
		[TypeLibFunc(64)]
		new void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(25)]
		new void FireProgrammableEvent();
	}
	[ComImport]
	[Guid("6CCC56DE-B23A-4C95-8AA6-7394A07542E8")]
	[TypeLibType(4288)]
	public interface ILines : IEnumerable
	{
		/// <summary>
		/// The Esprit.Point comes first, followed by the three doubles Ux, Uy and Uz as separate
		/// arguments. The result is the Esprit.Line class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Esprit.Line Add([In][MarshalAs(UnmanagedType.Interface)] Esprit.Point Point, [In] double Ux, [In] double Uy, [In] double Uz);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(1)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new IEnumerator GetEnumerator();
	}
	[ComImport]
	[Guid("2E0B5F80-83EF-4583-815C-AD241E98B19A")]
	[TypeLibType(4288)]
	public partial interface IMillMachineSetup
	{
        /// <summary>
        /// Same Save and Open shape as ILatheMachineSetup, but with DispIds 67 and 68.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        void Save([In][MarshalAs(UnmanagedType.BStr)] string FileName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        void Open([In][MarshalAs(UnmanagedType.BStr)] string FileName);
    }
}
