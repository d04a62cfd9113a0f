/*
 * Exposes a native arc geometry object to .NET through COM interop. Creating the class makes the
 * runtime create the COM object identified by the Guid, and every member is an extern InternalCall
 * that the runtime forwards to that object rather than running managed code. The public virtual
 * members serve direct calls on the class. The explicitly implemented members let calls made
 * through IComCircle, ComGeoBase, ComGeoBounded, ComGeoBoundUnbound, IClone and IManipulation
 * reach the same object through each interface's own slots. Change notifications are raised
 * through the _IOnModifyEvent source interface, and the IPersistStream, IDisplay and IDigitize
 * members handle streaming, drawing and picking, with all state held in the native object.
 */
namespace EspritGeometry
{
    using EspritGeometryBase;
    using EspritConstants;
    using EspritGraphicsIO;
    using EspritGeometry;
    using System.Runtime.InteropServices;
    using System;
    using System.Runtime.CompilerServices;
    
    
    [ComImport()]
    [Guid("DA444998-01B0-46C9-BC24-F83F39DCE530")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, C" +
        "ulture=neutral, PublicKeyToken=null\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public partial class ComArcClass : ComArc, _IOnModifyEvent_Event, EspritGeometryBase.IComArc, EspritGeometryBase.IComCircle, ComGeoBase, ComGeoBounded, ComGeoBoundUnbound, IClone, IManipulation, IPersistStream, IDisplay, IDigitize
    {
        
        /// <summary>
        /// Passes the other geometry as a COM interface pointer, and the native object decides what
        /// it takes from it. The signature does not preserve the HRESULT, so a failing native call
        /// surfaces as a COMException instead of a return code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void AssignFrom([In()] [MarshalAs(UnmanagedType.Interface)] ComGeoBase pGeoBase);
        
        /// <summary>
        /// The result is marshaled as IDispatch and typed as object, so callers must cast it to the
        /// interface they need before using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Clone();
        
        /// <summary>
        /// Read-only and computed on the native side. Code holding only a ComGeoBase reference can
        /// test this value before casting to a more specific interface.
        /// </summary>
        [DispId(3)]
        public virtual extern geoElementType Type {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Each accessor is its own InternalCall stub, so reading and then writing the flag costs
        /// two separate calls into the COM object, and nothing is cached on the managed side.
        /// </summary>
        [DispId(4)]
        public virtual extern bool EventsEnabled {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// TypeLibFunc 64 is the FHidden flag, which hides the method from type-library browsers.
        /// The array is marked Out only, so data flows from native to managed and the caller must
        /// allocate the array before the call; its declared native size is 15 doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void GetElement15([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Marked In only, so changes the native code makes to the buffer are not copied back. It
        /// pairs with GetElement15 for a raw round trip, for example reading the 15 values, editing
        /// one entry and writing all 15 back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void SetElement15([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// The geoExtremityType value selects which end is reported, and the point comes back as an
        /// interface pointer to a native point object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint ExtremityPoint([In()] geoExtremityType Extremity);
        
        /// <summary>
        /// Same selection as ExtremityPoint, but returns a direction vector at that end instead of
        /// a position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector ExtremityTangent([In()] geoExtremityType Extremity);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so its effect can only be seen through later
        /// reads of this object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern void Reverse();
        
        /// <summary>
        /// Length is passed by value as a double, and the native object decides how a value outside
        /// the element's span is handled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint PointAlong([In()] double Length);
        
        /// <summary>
        /// Takes the same distance argument as PointAlong but returns the tangent vector at that
        /// place instead of the point.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector TangentAlong([In()] double Length);
        
        /// <summary>
        /// Read-only, and evaluated by the native object each time it is read, since the managed
        /// side stores nothing.
        /// </summary>
        [DispId(15)]
        public virtual extern double Length {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// By signature this runs opposite to PointAlong: it takes a point and returns a distance
        /// as a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern double LengthAlong([In()] [MarshalAs(UnmanagedType.Interface)] IComPoint pVal);
        
        /// <summary>
        /// The trim point and the geoExtremityType value are both inputs, and the call returns
        /// nothing, so the trimmed result lives only in this object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void Limit([In()] [MarshalAs(UnmanagedType.Interface)] IComPoint pTrimPt, [In()] geoExtremityType Extremity);
        
        /// <summary>
        /// Returns nothing, so the bounds can reach the caller only through the two point objects
        /// whose interface pointers are passed in. Callers therefore supply point instances they
        /// already hold.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern void Box([In()] [MarshalAs(UnmanagedType.Interface)] IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] IComPoint MaxPt);
        
        /// <summary>
        /// InsideTolerance and OutsideTolerance are passed separately by value. PtOnEle is In and
        /// Out by reference, so the native code may replace the interface pointer, and the caller's
        /// variable holds the new reference after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern bool IsPointOn([In()] [MarshalAs(UnmanagedType.Interface)] IComPoint Pt, [In()] double InsideTolerance, [In()] double OutsideTolerance, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IComPoint PtOnEle);
        
        /// <summary>
        /// The geoSnapType value selects the snap location, and the point is returned as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComPoint SnapPoint([In()] geoSnapType Snap);
        
        /// <summary>
        /// Counterpart of SnapPoint for the same geoSnapType value, returning a vector instead of a
        /// point.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector SnapTangent([In()] geoSnapType Snap);
        
        /// <summary>
        /// Returned as IDispatch typed as object, like Clone, so the caller casts the result to the
        /// interface it expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Unbound();
        
        /// <summary>
        /// Get and set both pass a COM interface pointer. A point obtained from the getter refers
        /// to a native object and is not a managed copy.
        /// </summary>
        [DispId(40)]
        public virtual extern IComPoint CenterPoint {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Read-write double held in the native object. Both accessors are separate calls into it.
        /// </summary>
        [DispId(41)]
        public virtual extern double Radius {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Vector-valued property with the same interface-pointer marshaling in both directions as
        /// CenterPoint.
        /// </summary>
        [DispId(42)]
        public virtual extern IComVector U {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Second vector property, marshaled the same way as U.
        /// </summary>
        [DispId(43)]
        public virtual extern IComVector V {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Read-write double stored in the native object, with no range checks on the managed side.
        /// </summary>
        [DispId(44)]
        public virtual extern double StartAngle {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Companion to StartAngle with identical marshaling, and it has no managed checks either.
        /// </summary>
        [DispId(45)]
        public virtual extern double EndAngle {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Read-only integer. Unlike the angles it exposes no setter here.
        /// </summary>
        [DispId(46)]
        public virtual extern int Direction {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Computed by the native object on each call and returned as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(48)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComVector Normal();
        
        /// <summary>
        /// Hidden like the 15-value methods, but its native array is declared at 13 doubles. The
        /// 15-, 13- and 10-value layouts are separate methods, and because the bodies are extern,
        /// nothing in managed code checks which layout a caller supplies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(49)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void SetElement13([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=13)] double[] Ele);
        
        /// <summary>
        /// Out-only counterpart of SetElement13. The caller allocates the buffer, which is declared
        /// at 13 doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void GetElement13([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=13)] double[] Ele);
        
        /// <summary>
        /// This overload takes an IComArc. The overload taking IComCircle is chosen by the compiler
        /// from the argument's static type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(51)]
        public virtual extern bool IsCoincident([In()] [MarshalAs(UnmanagedType.Interface)] IComArc pArc);
        
        /// <summary>
        /// Hidden from type-library browsers by FHidden. It returns a new IComArc interface, and by
        /// its void-free signature it does not alter the argument list of this object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(52)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IComArc Make2dCcwArc();
        
        /// <summary>
        /// Variable-length counterpart of the fixed-size element methods. The array is passed by
        /// reference, so the native side may replace the caller's array reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        public virtual extern void SetElements([In()] ref System.Array Doubles);
        
        /// <summary>
        /// Returns the element data as an untyped System.Array, and callers must know the element
        /// type to read it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern System.Array GetElements();
        
        /// <summary>
        /// From here on, the explicit implementations are reachable only through a reference typed
        /// as IComCircle. The runtime sends each one to that interface's own slot on the same
        /// native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComCircle.AssignFrom([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IComCircle.Clone();
        
        /// <summary>
        /// Explicit IComCircle view of the element type, read-only like the public Type property.
        /// </summary>
        extern geoElementType EspritGeometryBase.IComCircle.Type {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// IComCircle's own slot for the events flag, with a separate getter and setter stub.
        /// </summary>
        extern bool EspritGeometryBase.IComCircle.EventsEnabled {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Hidden IComCircle slot for the 15-value layout, marshaled exactly like the public
        /// GetElement15.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.IComCircle.GetElement15([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.IComCircle.SetElement15([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// IComCircle's slot for the centre point. Get and set both marshal a COM interface
        /// pointer.
        /// </summary>
        extern EspritGeometryBase.IComPoint EspritGeometryBase.IComCircle.CenterPoint {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// IComCircle's slot for the radius, read-write like the public Radius.
        /// </summary>
        extern double EspritGeometryBase.IComCircle.Radius {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// IComCircle's slots for the U and V vectors use the same marshaling as the public
        /// properties.
        /// </summary>
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComCircle.U {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComCircle.V {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Public, but with no DispId, so late-bound IDispatch callers cannot reach it through a
        /// dispatch identifier taken from this class. Its native array is declared at 10 doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void SetElement10([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=10)] double[] Ele);
        
        /// <summary>
        /// Out-only counterpart of SetElement10, for which the caller allocates the 10-value
        /// buffer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        public virtual extern void GetElement10([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=10)] double[] Ele);
        
        /// <summary>
        /// IComCircle's slot for Normal, separate from the public Normal method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.IComCircle.Normal();
        
        /// <summary>
        /// Public overload taking IComCircle, without a DispId, alongside the IComArc overload.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsCoincident([In()] [MarshalAs(UnmanagedType.Interface)] IComCircle pCircle);
        
        /// <summary>
        /// IComCircle's slots for the variable-length element array, marshaled like the public
        /// SetElements and GetElements.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.IComCircle.SetElements([In()] ref System.Array Doubles);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern System.Array EspritGeometryBase.IComCircle.GetElements();
        
        /// <summary>
        /// Explicit ComGeoBase slots repeat the common geometry members, such as assign, clone,
        /// type, events and the 15-value layout, for callers holding only a ComGeoBase reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.AssignFrom([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.ComGeoBase.Clone();
        
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        extern bool EspritGeometryBase.ComGeoBase.EventsEnabled {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBase.GetElement15([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBase.SetElement15([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Explicit ComGeoBounded slots add the bounded-element members, such as extremities,
        /// reverse, along-length queries, limit, box, point test and snapping, on top of the base
        /// members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBounded.AssignFrom([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.ComGeoBounded.Clone();
        
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBounded.Type {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        extern bool EspritGeometryBase.ComGeoBounded.EventsEnabled {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBounded.GetElement15([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBounded.SetElement15([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.ExtremityPoint([In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.ExtremityTangent([In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBounded.Reverse();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.PointAlong([In()] double Length);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.TangentAlong([In()] double Length);
        
        extern double EspritGeometryBase.ComGeoBounded.Length {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern double EspritGeometryBase.ComGeoBounded.LengthAlong([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pVal);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBounded.Limit([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pTrimPt, [In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBounded.Box([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// Same In and Out ref contract for PtOnEle as the public IsPointOn, reached through
        /// ComGeoBounded.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool EspritGeometryBase.ComGeoBounded.IsPointOn([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Pt, [In()] double InsideTolerance, [In()] double OutsideTolerance, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref EspritGeometryBase.IComPoint PtOnEle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBounded.SnapPoint([In()] EspritGeometryBase.geoSnapType Snap);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBounded.SnapTangent([In()] EspritGeometryBase.geoSnapType Snap);
        
        /// <summary>
        /// Explicit ComGeoBoundUnbound slots repeat the bounded members and add Unbound, which
        /// ComGeoBounded does not declare here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBoundUnbound.AssignFrom([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.ComGeoBoundUnbound.Clone();
        
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBoundUnbound.Type {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        extern bool EspritGeometryBase.ComGeoBoundUnbound.EventsEnabled {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBoundUnbound.GetElement15([Out()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        extern void EspritGeometryBase.ComGeoBoundUnbound.SetElement15([In()] [MarshalAs(UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.ExtremityPoint([In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.ExtremityTangent([In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBoundUnbound.Reverse();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.PointAlong([In()] double Length);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.TangentAlong([In()] double Length);
        
        extern double EspritGeometryBase.ComGeoBoundUnbound.Length {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern double EspritGeometryBase.ComGeoBoundUnbound.LengthAlong([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pVal);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBoundUnbound.Limit([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint pTrimPt, [In()] EspritGeometryBase.geoExtremityType Extremity);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBoundUnbound.Box([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// Same tolerance and ref-point contract as the public IsPointOn, reached through
        /// ComGeoBoundUnbound.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool EspritGeometryBase.ComGeoBoundUnbound.IsPointOn([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Pt, [In()] double InsideTolerance, [In()] double OutsideTolerance, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref EspritGeometryBase.IComPoint PtOnEle);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComPoint EspritGeometryBase.ComGeoBoundUnbound.SnapPoint([In()] EspritGeometryBase.geoSnapType Snap);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern EspritGeometryBase.IComVector EspritGeometryBase.ComGeoBoundUnbound.SnapTangent([In()] EspritGeometryBase.geoSnapType Snap);
        
        /// <summary>
        /// The only Unbound slot among the explicit interfaces, returned as IDispatch typed as
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.ComGeoBoundUnbound.Unbound();
        
        /// <summary>
        /// IClone and IManipulation each declare their own Clone, so this class carries separate
        /// slots for them besides the public one and the geometry-interface ones.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritConstants.IClone.Clone();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();
        
        /// <summary>
        /// Each transform returns its result as IDispatch typed as object. The Copy flag is passed
        /// straight to the native object, which decides whether it returns a new element or this
        /// one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ManipulateByMatrix([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In()] bool Copy);
        
        /// <summary>
        /// Point symmetry takes the Copy flag and returns an object, like every other transform
        /// here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByPoint([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [In()] bool Copy);
        
        /// <summary>
        /// Line symmetry passes an IComLine instead of a point and keeps the same Copy flag and
        /// object result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object SymmetryByLine([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In()] bool Copy);
        
        /// <summary>
        /// Takes a matrix plus the Copy flag and returns an object, like ManipulateByMatrix.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Mirror([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [In()] bool Copy);
        
        /// <summary>
        /// ProjectZ and ProjectW take only a matrix and have no Copy flag, unlike the other
        /// transforms.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectZ([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ProjectW([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        /// <summary>
        /// The Copy argument is named fCopy here but is passed the same way as in the other
        /// transforms.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Rotate([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [In()] double Angle, [In()] bool fCopy);
        
        /// <summary>
        /// Translation by an IComVector, with the same Copy flag and object result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Translate([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [In()] bool Copy);
        
        /// <summary>
        /// Uniform scale about a centre point with one factor and a Copy flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Scale([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In()] double Factor, [In()] bool Copy);
        
        /// <summary>
        /// Takes three separate factors and, unlike Scale, has no Copy flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ScaleXYZ([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [In()] double FactorX, [In()] double FactorY, [In()] double FactorZ);
        
        /// <summary>
        /// The IPersistStream members begin here. GetClassID writes the CLSID through an out Guid,
        /// and a failing HRESULT throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        
        /// <summary>
        /// Declared void, so the caller receives no value from this call, only a COMException if
        /// the native call reports a failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        /// <summary>
        /// Reads the element from the given IStream into this object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is an int, matching the 4-byte COM BOOL, so callers pass 0 or a non-zero
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In()] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);
        
        /// <summary>
        /// Reports the maximum stream size through an out _ULARGE_INTEGER, the COM 64-bit unsigned
        /// structure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// Drawing goes through the supplied IDisplayOutput. The parameter name is the generated
        /// one and carries no meaning of its own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Plot([MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        
        /// <summary>
        /// The 2D box takes a view matrix, while Box3D does not. Both return bounds only through
        /// the passed point objects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Box2D([In()] [MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// 3D counterpart of Box2D with no view matrix argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Box3D([In()] [MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// The Completely flag is passed to the native test, which returns the result as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool InBox([In()] [MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [In()] bool Completely);
        
        /// <summary>
        /// MASK128 is passed by reference In and Out, so the native code can update the caller's
        /// struct value in place.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Mask([In()] [MarshalAs(UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [In()] [Out()] ref EspritGraphicsIO.MASK128 pMask);
        
        /// <summary>
        /// Returns a SAFEARRAY of DIGITIZEITEM records, marshaled as VT_RECORD, so each element of
        /// the returned System.Array is a DIGITIZEITEM value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
        public virtual extern System.Array DigitizeAllPoints([In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [In()] [MarshalAs(UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [In()] double MaxDistance);
    }
}
