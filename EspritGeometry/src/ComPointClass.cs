/*
 * Wraps a COM geometry point for use from .NET: the ComImport and Guid attributes let the runtime
 * create the underlying COM object, and each extern InternalCall member forwards its call to that
 * object rather than running managed code. One object is reached through several interfaces: point
 * coordinates and comparisons, a geometry base, vector operations, cloning, geometric
 * manipulation, stream persistence, display and digitizing. Members that recur across the base and
 * vector interfaces are implemented explicitly, so a call made through any of those interface
 * references still reaches the same COM object. Events from the source interface reach .NET
 * subscribers through the event interface the class implements.
 */
namespace EspritGeometry

{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(EspritGeometryBase._IOnModifyEvent))]
    [Guid("57A7C6CE-B64D-4EEA-B697-B7FB7F8C470C")]
    public partial class ComPointClass : EspritGeometryBase.IComPoint, ComPoint, _IOnModifyEvent_Event, EspritGeometryBase.ComGeoBase, EspritGeometryBase.IComVector, EspritConstants.IClone, EspritGeometryBase.IManipulation, IPersistStream, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize {
        /// <summary>
        /// Copies state from another geometry object into this one; the argument travels as a plain
        /// COM interface pointer, and any check of its element type happens in the COM object.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AssignFrom([MarshalAs(UnmanagedType.Interface), In()] EspritGeometryBase.ComGeoBase pGeoBase);
        
        /// <summary>
        /// The result comes back as an IDispatch-based runtime wrapper typed as object, so callers
        /// cast it to the interface they need, and that cast performs a COM QueryInterface on the
        /// new object.
        /// </summary>
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object Clone();
        
        /// <summary>
        /// The DispId values on these members are the dispatch identifiers that late-bound and
        /// scripting callers use through IDispatch, so changing them breaks those callers even when
        /// early-bound code still compiles.
        /// </summary>
        [DispId(3)]
        public virtual extern EspritGeometryBase.geoElementType Type { [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get; }
        
        /// <summary>
        /// Only reads and writes a flag on the COM object; what it gates is decided there.
        /// </summary>
        [DispId(4)]
        public virtual extern bool EventsEnabled { [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        /// <summary>
        /// The array is marshaled as a fixed block of exactly 15 doubles because of SizeConst, so
        /// the caller must pass an array of at least that length for the callee to fill. FHidden
        /// only hides the member from type library browsers and does not stop calls.
        /// </summary>
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        /// <summary>
        /// Sends exactly 15 doubles from the caller's array to the COM object; the array must hold
        /// at least 15 values.
        /// </summary>
        [DispId(6)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        /// <summary>
        /// X, Y and Z each cross the COM boundary on every access, so reading all three costs three
        /// calls where GetXyz costs one.
        /// </summary>
        [DispId(10)]
        public virtual extern double X { [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        [DispId(11)]
        public virtual extern double Y { [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        [DispId(12)]
        public virtual extern double Z { [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        /// <summary>
        /// Sets all three coordinates in a single COM call, e.g. SetXyz(1, 2, 3) leaves X = 1, Y =
        /// 2 and Z = 3 as reported by the getters.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetXyz([In] double X, [In] double Y, [In] double Z);
        
        /// <summary>
        /// The three out parameters are filled by the callee, which makes this the single-call
        /// counterpart to reading X, Y and Z one at a time.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetXyz(out double pX, out double pY, out double pZ);
        
        /// <summary>
        /// Like the 15-element pair, this pair moves a fixed block of 3 doubles, so arrays shorter
        /// than 3 must not be passed.
        /// </summary>
        [DispId(15)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        
        [DispId(16)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        
        /// <summary>
        /// Two public IsSame overloads exist, one taking a point interface and one taking a vector
        /// interface; the static type of the argument selects which COM method is called.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSame([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint ComparePoint);
        
        /// <summary>
        /// Tolerance is passed through unchanged, and the comparison itself runs in the COM object.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSameTolerance([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint ComparePoint, [In] double Tolerance);
        
        /// <summary>
        /// System.Array marshals as a COM SAFEARRAY by default; passing it by ref lets the callee
        /// both read it and hand back a replaced array.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetElements([In] ref System.Array Doubles);
        
        /// <summary>
        /// Returns the elements as a SAFEARRAY converted into a managed System.Array, so callers
        /// must cast it to the element type they expect.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.Array GetElements();
        
        /// <summary>
        /// This block repeats the base-interface members as explicit implementations, so code
        /// holding the object as a geometry base calls the same COM methods as the public members
        /// above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.AssignFrom([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern object EspritGeometryBase.ComGeoBase.Clone();
        
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type { [MethodImpl(MethodImplOptions.InternalCall)]
        get; }
        
        extern bool EspritGeometryBase.ComGeoBase.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.ComGeoBase.GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.ComGeoBase.SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        /// <summary>
        /// A second explicit block does the same for the vector interface, covering the members
        /// whose names clash with the point and base members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComVector.AssignFrom([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern object EspritGeometryBase.IComVector.Clone();

        extern EspritGeometryBase.geoElementType EspritGeometryBase.IComVector.Type { [MethodImpl(MethodImplOptions.InternalCall)]
        get; }
        
        extern bool EspritGeometryBase.IComVector.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.IComVector.GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.IComVector.SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 15)] double[] Ele);
        
        extern double EspritGeometryBase.IComVector.X { [MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        extern double EspritGeometryBase.IComVector.Y { [MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        extern double EspritGeometryBase.IComVector.Z { [MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall)]
        [param: In]
        set; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComVector.SetXyz([In] double X, [In] double Y, [In] double Z);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComVector.GetXyz(out double pX, out double pY, out double pZ);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.IComVector.SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.IComVector.GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex = 0, SizeConst = 3)] double[] Ele);
        
        /// <summary>
        /// These vector-only operations are public and take no arguments beyond the object itself,
        /// so each one acts directly on this COM object's state.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsZero();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSame([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector CompareVector);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSameTolerance([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector CompareVector, [In] double Tolerance);
        
        /// <summary>
        /// Returns nothing; any change to the coordinates happens inside the COM object and is read
        /// back through X, Y, Z or GetXyz.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Normalize();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double AngleXY();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add90XY();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Sub90XY();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reverse();
        
        /// <summary>
        /// The angle is passed through as a plain double, and the resulting direction is computed
        /// in the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromAngle([In] double AngRad);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComVector.SetElements([In] ref System.Array Doubles);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern System.Array EspritGeometryBase.IComVector.GetElements();
        
        /// <summary>
        /// Clone appears under four interfaces, and each explicit form routes to the COM object, so
        /// the interface used to call it does not change which COM object receives the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritConstants.IClone.Clone();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();
        
        /// <summary>
        /// Each manipulation returns an IDispatch-wrapped object and takes a Copy flag that is
        /// passed through as is; whether a new object or this one comes back is decided by the COM
        /// object, so callers should use the returned reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByPoint([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByLine([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Mirror([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectW([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        /// <summary>
        /// This member names its copy flag fCopy where the others use Copy; that affects named
        /// arguments only, not the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Rotate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Translate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Scale([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);
        
        /// <summary>
        /// ScaleXYZ takes separate factors per axis and no copy flag, unlike Scale, so its call
        /// shape differs from the rest of the manipulation group.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ScaleXYZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);
        
        /// <summary>
        /// These five members follow the IPersistStream contract for saving the point to a COM
        /// IStream and loading it back; GetClassID reports the class identifier a loader would use
        /// to recreate the object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        /// <summary>
        /// Load reads the point's data from the stream at its current position, so a caller
        /// restoring several objects must load them in the order they were saved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int, where nonzero asks the object to clear its
        /// dirty state after writing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        
        /// <summary>
        /// The size bound comes back as the interop struct for a 64-bit unsigned value, which lets
        /// callers size a buffer before calling Save.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// The display members take an output interface from the graphics layer and hand it to the
        /// COM object, which draws into it or computes bounds against it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        
        /// <summary>
        /// Box2D takes a view matrix and Box3D does not, so only the 2D form depends on the current
        /// view; both receive their min and max corners as point interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Box2D([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Box3D([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// Completely is passed through as a flag; which inclusion test it selects is decided by
        /// the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool InBox([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In] bool Completely);
        
        /// <summary>
        /// The mask struct is passed by reference in both directions, so the callee can read the
        /// caller's current bits and write updated ones back into the same variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Mask([In, MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In, Out] ref EspritGraphicsIO.MASK128 pMask);
        
        /// <summary>
        /// The result is a SAFEARRAY of DIGITIZEITEM records, which the marshaler turns into a
        /// managed System.Array of that struct type; MaxDistance is passed through as given.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.Array DigitizeAllPoints([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In] double MaxDistance);
    }
}
