/*
 * Declares .NET views of native COM geometry so managed code can create a vector object, get and
 * set its X, Y and Z values, compare and transform it, and load or save it through a stream.
 * ComVectorClass is a ComImport class: constructing it asks the runtime to create the native
 * object registered under its GUID. Every member is extern with no managed body, so each call is
 * forwarded to that object through the interface that declares the member. The vector also exposes
 * point, base-geometry, clone and manipulation interfaces whose same-named members are mapped by
 * explicit implementations. The persistence and stream interfaces at the end are IUnknown-based,
 * so their method order is part of the contract.
 */
namespace EspritGeometry
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport(), Guid("6A8111CE-FFAC-4370-841F-9C9AF908C44F"),
     TypeLibType(((short) TypeLibTypeFlags.FCanCreate)),
     ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof (EspritGeometryBase._IOnModifyEvent))]
    public partial class ComVectorClass : EspritGeometryBase.IComVector, ComVector, _IOnModifyEvent_Event,
                                  EspritGeometryBase.ComGeoBase, EspritGeometryBase.IComPoint, EspritConstants.IClone,
                                  EspritGeometryBase.IManipulation, IPersistStream
    {
        /// <summary>
        /// Public members implement the vector's primary interface, and each DispId is the
        /// identifier late-bound callers resolve a name to, so changing one changes which native
        /// member a scripted call reaches.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AssignFrom([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.ComGeoBase pGeoBase);

        /// <summary>
        /// The result crosses as an IDispatch pointer and arrives typed as object, so the caller
        /// must cast it to the interface it needs.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return:
             MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();

        /// <summary>
        /// Only a getter is declared under DispId 3, so Type is read-only to every caller.
        /// </summary>
        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.geoElementType get_Type();

        /// <summary>
        /// The setter and getter share DispId 4, which is how a dispatch property pairs its put and
        /// get halves under one identifier; if the id changes, both must change together.
        /// </summary>
        [DispId(4), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_EventsEnabled([In] bool pVal);

        [DispId(4), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool get_EventsEnabled();

        /// <summary>
        /// Out array with a declared length of 15 doubles: the caller allocates the array, and the
        /// marshaler copies the native values back into it after the call returns.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall),
         TypeLibFunc(((short) 0x40))]
        public virtual extern void GetElement15([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0), Out]
                        double[] Ele);

        [TypeLibFunc(((short) 0x40)), DispId(6),
         MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetElement15([MarshalAs(UnmanagedType.LPArray, SizeConst = 15, SizeParamIndex = 0),
                                                 In] double[] Ele);

        /// <summary>
        /// X, Y and Z each pair a setter and a getter under one shared DispId (10, 11 and 12),
        /// following the same pattern as EventsEnabled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(10)]
        public virtual extern void set_X([In] double pVal);

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(10)]
        public virtual extern double get_X();

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(11)]
        public virtual extern void set_Y([In] double pVal);

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(11)]
        public virtual extern double get_Y();

        [DispId(12), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Z([In] double pVal);

        [DispId(12), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double get_Z();

        /// <summary>
        /// Sets all three components in one native call rather than three property calls; GetXyz
        /// returns them through out parameters in the same X, Y, Z order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void SetXyz([In] double X, [In] double Y, [In] double Z);

        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetXyz(out double pX, out double pY, out double pZ);

        /// <summary>
        /// Uses the same array marshaling as the 15-element pair, but with a declared length of 3.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall),
         TypeLibFunc(((short) 0x40)), DispId(15)]
        public virtual extern void SetElement3([MarshalAs(UnmanagedType.LPArray, SizeConst = 3, SizeParamIndex = 0), In]
                                               double[] Ele);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(16),
         TypeLibFunc(((short) 0x40))]
        public virtual extern void GetElement3(
            [MarshalAs(UnmanagedType.LPArray, SizeConst = 3, SizeParamIndex = 0), Out] double[] Ele);

        [DispId(17), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsZero();

        /// <summary>
        /// From here the DispIds are written in hex; 0x12 is 18, continuing the run after 17.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSame([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComVector CompareVector);

        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSameTolerance([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComVector CompareVector, [In] double Tolerance);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        public virtual extern void Normalize();

        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double AngleXY();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        public virtual extern void Add90XY();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
        public virtual extern void Sub90XY();

        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reverse();

        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromAngle([In] double AngRad);

        /// <summary>
        /// The Array is marshaled as a COM safe array passed by reference, and GetElements hands
        /// one back as a managed Array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)]
        public virtual extern void SetElements([In] ref Array Doubles);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)]
        public virtual extern Array GetElements();

        /// <summary>
        /// The base-geometry interface declares members with the same names as the public ones.
        /// Each explicit extern declaration gives that interface's slot its own binding, so a call
        /// made through that interface goes to the native object through that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.AssignFrom([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.ComGeoBase pGeoBase);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.ComGeoBase.Clone();
        /// <summary>
        /// Each accessor carries InternalCall on its own, and the set accessor marks its value
        /// parameter In through the param target.
        /// </summary>
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool EspritGeometryBase.ComGeoBase.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        [TypeLibFunc(((short) 0x40)),
         MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        [TypeLibFunc(((short) 0x40)),
         MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        /// <summary>
        /// The point interface repeats the base members and adds coordinate members, so it needs
        /// its own explicit set; code holding this vector as a point calls through these
        /// declarations.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComPoint.AssignFrom([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.ComGeoBase pGeoBase);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IComPoint.Clone();
        extern EspritGeometryBase.geoElementType EspritGeometryBase.IComPoint.Type { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        extern bool EspritGeometryBase.IComPoint.EventsEnabled { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall),
         TypeLibFunc(((short) 0x40))]
        extern void EspritGeometryBase.IComPoint.GetElement15([Out, MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        [MethodImpl(MethodImplOptions.InternalCall),
         TypeLibFunc(((short) 0x40))]
        extern void EspritGeometryBase.IComPoint.SetElement15([In, MarshalAs(UnmanagedType.LPArray, SizeConst=15, SizeParamIndex=0)] double[] Ele);
        extern double EspritGeometryBase.IComPoint.X { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern double EspritGeometryBase.IComPoint.Y { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        extern double EspritGeometryBase.IComPoint.Z { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)][param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComPoint.SetXyz([In] double X, [In] double Y, [In] double Z);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComPoint.GetXyz(out double pX, out double pY, out double pZ);
        [MethodImpl(MethodImplOptions.InternalCall),
         TypeLibFunc(((short) 0x40))]
        extern void EspritGeometryBase.IComPoint.SetElement3([In, MarshalAs(UnmanagedType.LPArray, SizeConst=3, SizeParamIndex=0)] double[] Ele);
        [TypeLibFunc(((short) 0x40)),
         MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComPoint.GetElement3([Out, MarshalAs(UnmanagedType.LPArray, SizeConst=3, SizeParamIndex=0)] double[] Ele);
        /// <summary>
        /// IsSame and IsSameTolerance are also declared public with a point parameter, so C# picks
        /// an overload by the static type of the argument: an IComVector reaches DispId 0x12 or
        /// 0x13, while an IComPoint reaches these.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSame([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComPoint ComparePoint);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSameTolerance([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint ComparePoint, [In] double Tolerance);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComPoint.SetElements([In] ref Array Doubles);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern Array EspritGeometryBase.IComPoint.GetElements();
        /// <summary>
        /// IClone and IManipulation also declare Clone, so each gets its own explicit declaration;
        /// every Clone in this class returns its result as an IDispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritConstants.IClone.Clone();

        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();

        /// <summary>
        /// Each transform passes its flag and arguments to the native object unchanged and returns
        /// whatever object it gives back. The managed side adds no logic, so what a true or false
        /// Copy produces is decided by the native code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByPoint([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComPoint Point, [In] bool Copy);

        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByLine([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] bool Copy);
        [return: MarshalAs(UnmanagedType.IDispatch)][MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object Mirror([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In] bool Copy);

        /// <summary>
        /// ProjectZ, ProjectW and ScaleXYZ take no copy flag, unlike the other transform members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

        [return: MarshalAs(UnmanagedType.IDispatch)][MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object ProjectW([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComMatrix Matrix);

        [return: MarshalAs(UnmanagedType.IDispatch)][MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern object Rotate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In] double Angle, [In] bool fCopy);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Translate([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In] bool Copy);

        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Scale([MarshalAs(UnmanagedType.Interface), In] EspritGeometryBase.IComPoint CenterPoint, [In] double Factor, [In] bool Copy);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ScaleXYZ([In, MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In] double FactorX, [In] double FactorY, [In] double FactorZ);

#region IPersist
        /// <summary>
        /// Writes the native object's class identifier into the out Guid.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
#endregion

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// None of these extern members changes the default HRESULT handling, so a failing result
        /// from the native call is raised as an exception instead of being returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.Interface), In] IStream pstm);

        /// <summary>
        /// fClearDirty is an int rather than a bool, so the caller passes 0 or a nonzero value
        /// directly as the COM integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface), In] IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// The maximum size comes back as the _ULARGE_INTEGER struct through the out parameter
        /// rather than as a ulong.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// Because this interface is IUnknown-based, calls use vtable slots in declaration order after
    /// the three IUnknown slots, not dispatch identifiers.
    /// </summary>
    [ComImport(), Guid("0000010C-0000-0000-C000-000000000046"),
     InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPersist
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetClassID(out Guid pClassID);
    }

    /// <summary>
    /// Although it derives from IPersist in C#, COM interop does not carry inherited members into
    /// this interface's vtable. GetClassID is therefore redeclared with new to hold the first slot
    /// after IUnknown; without it, IsDirty would take that slot and every later call would reach
    /// the wrong native method.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown),
     Guid("00000109-0000-0000-C000-000000000046")]
    [ComImport()]
    public interface IPersistStream : IPersist
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        new void GetClassID(out Guid pClassID);

        /// <summary>
        /// The order GetClassID, IsDirty, Load, Save, GetSizeMax fixes the slot each call uses, so
        /// reordering or inserting members here misroutes calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IsDirty();

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Load([MarshalAs(UnmanagedType.Interface), In] IStream pstm);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void Save([MarshalAs(UnmanagedType.Interface), In] IStream pstm, [In] int fClearDirty);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }

    /// <summary>
    /// Declared the same IUnknown way, with RemoteRead and RemoteWrite taking the two slots after
    /// IUnknown in that order.
    /// </summary>
    [ComImport(), Guid("0C733A30-2A1C-11CE-ADE5-00AA0044773D"),
     InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ISequentialStream
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteRead(out byte pv, [In] uint cb, out uint pcbRead);

        /// <summary>
        /// The buffer is passed as a reference to a single byte alongside a uint byte count, and
        /// the written count comes back through the out parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoteWrite([In] ref byte pv, [In] uint cb, out uint pcbWritten);
    }
}
