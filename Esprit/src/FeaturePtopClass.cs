/*
 * Wraps a single COM point-to-point feature, and each extern method is forwarded by the runtime to
 * the COM object. Add appends a graphic object and Insert places one before a given index. Remove
 * drops an element by index, and Reverse or Optimize reorders the sequence, Optimize working from
 * a start index. Extremity returns a point chosen by the extremity type it is given.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace Esprit
{
	[ComImport, TypeLibType((short)2), ClassInterface((short)0), Guid("64894D1B-8B10-4831-8C8C-DD314ADA1113")]
	public partial class FeaturePtopClass : IFeaturePtop, FeaturePtop
	{
		/// <summary>
		/// Hidden in the type library. Fills the caller's double array through native array
		/// marshaling, and SetElement is the matching write.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820), TypeLibFunc((short)64)]
		public virtual extern void GetElement([Out][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821), TypeLibFunc((short)64)]
		public virtual extern void SetElement([In][MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(25)]
		public virtual extern void FireProgrammableEvent();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(100)]
		public virtual extern void Add([In][MarshalAs(UnmanagedType.Interface)] IGraphicObject pIGraphicObject);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(102)]
		public virtual extern void Reverse();
		[MethodImpl(MethodImplOptions.InternalCall), DispId(103)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Point Extremity([In]EspritConstants.espExtremityType ExtModif);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(132)]
		public virtual extern void Optimize([In]EspritConstants.espPtopOptimizeType Type, [In]int StartIdx);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(139)]
		public virtual extern void Remove([In]int Index);
		[MethodImpl(MethodImplOptions.InternalCall), DispId(140)]
		public virtual extern void Insert(int InsertBeforeIndex, [In][MarshalAs(UnmanagedType.Interface)] IGraphicObject pIGraphicObject);
	}
}
