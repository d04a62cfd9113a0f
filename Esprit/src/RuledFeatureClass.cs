/*
 * Wraps a native ruled feature that holds a list of feature elements. Add takes an element, Insert
 * takes an insert-before index, Remove takes an index, RemoveAll empties the list, and the
 * enumerator walks the elements. The same object also answers as a graphic object, a feature and
 * an unknown element. That is why the 15-double element accessors and the programmable-event call
 * appear once publicly and again as explicit implementations for each of those three interfaces.
 * Every member is an extern call with no managed logic.
 */
using EspritConstants;
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Esprit
{
	[ComImport, Guid("863C0872-5D59-4052-85BC-2D8791CE4674"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public partial class RuledFeatureClass : IRuledFeature, RuledFeature, IGraphicObject, IFeature, IUnknownElement, IEnumerable
	{
		/// <summary>
		/// Hidden accessor; the array crosses with a constant size of 15 doubles and is copied back
		/// only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1610743820)]
		public virtual extern void GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		/// <summary>
		/// Counterpart of GetElement: the 15 doubles are copied to the native side only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public virtual extern void SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
		public virtual extern void FireProgrammableEvent();

		/// <summary>
		/// The element crosses as a COM interface pointer; Insert takes the same type when a
		/// position is needed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(201)]
		public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);

		/// <summary>
		/// Removes by integer index, unlike the collection classes, whose Remove takes a VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(203)]
		public virtual extern void Remove([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall), DispId(204)]
		public virtual extern void RemoveAll();

		/// <summary>
		/// Standard dispatch id -4 enumerator, adapted by the custom marshaler so foreach can walk
		/// the elements.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();

		/// <summary>
		/// InsertBeforeIndex comes first and the element second, the reverse of how Add takes only
		/// the element.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(205)]
		public virtual extern void Insert([In] int InsertBeforeIndex, [In, MarshalAs(UnmanagedType.Interface)] EspritFeatures.ComFeatureElement pIComFeatureElement);

		/// <summary>
		/// Returns a Point chosen by the extremity type argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(251)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Point Extremity([In] EspritConstants.espExtremityType ExtModif);

		/// <summary>
		/// Reached only through an IGraphicObject reference. The call goes through that interface's
		/// slot rather than the public GetElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IGraphicObject.GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IGraphicObject.SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGraphicObject.FireProgrammableEvent();

		/// <summary>
		/// The same routing applies for IFeature references.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IFeature.GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IFeature.SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IFeature.FireProgrammableEvent();

		/// <summary>
		/// The same routing applies for IUnknownElement references, the last of the three
		/// interfaces that repeat these members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IUnknownElement.GetElement([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		extern void IUnknownElement.SetElement([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IUnknownElement.FireProgrammableEvent();
	}
}
