#pragma warning disable 1591

namespace EspritGeometry
{
    [System.Runtime.InteropServices.ComSourceInterfaces("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0, Culture=n" +
        "eutral, PublicKeyToken=null\0\0")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("2791D0F3-EDD1-4374-BF81-0827D46D9F54")]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public partial class ComEllipseClass : EspritGeometryBase.IComEllipse, ComEllipse, _IOnModifyEvent_Event, EspritGeometryBase.ComGeoBase, EspritConstants.IClone, EspritGraphicsIO.IPlot, EspritGeometryBase.IManipulation, IPersistStream, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize {
        /// <summary>
        /// Copies the state of another geometry object into this one inside the native object. The
        /// argument crosses as a COM interface pointer, so any object implementing ComGeoBase can
        /// be passed, whether it is managed or native.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AssignFrom([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        /// <summary>
        /// The IDispatch marshalling hands back a runtime-callable wrapper typed as object. Callers
        /// must cast it to an interface such as IComEllipse, and that cast performs a
        /// QueryInterface on the native copy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Clone();
        
        /// <summary>
        /// Read-only element-type query. Only a getter is declared under DISPID 3, so there is no
        /// counterpart setter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.geoElementType get_Type();
        
        /// <summary>
        /// The setter and the getter below share DISPID 4. That is how IDispatch pairs the two
        /// accessors of a single EventsEnabled property, so late-bound callers see one property,
        /// not two methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_EventsEnabled([System.Runtime.InteropServices.In()] bool pVal);
        
        /// <summary>
        /// Reads back the flag written by set_EventsEnabled. The shared DISPID 4 means a late-bound
        /// property get and an early-bound call both reach this value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool get_EventsEnabled();
        
        /// <summary>
        /// Passes the caller's double array as a C-style pointer with a declared size of 15.
        /// Allocate at least 15 elements before the call so the native side has room to write.
        /// FHidden keeps the method out of type-library browsers without changing how it can be
        /// called.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetElement15([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// The write counterpart of GetElement15, sending a C-style array declared as 15 doubles. A
        /// shorter managed array gives the native side fewer values than the declared size.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetElement15([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Accepts any IComPoint implementation and sends it as a COM interface pointer. DISPID 10
        /// is shared with get_CenterPoint so that both accessors form one property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_CenterPoint([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint ppVal);
        
        /// <summary>
        /// Returns an interface wrapper over the point held by the native object. Whether changes
        /// through that wrapper reach this object is decided by the native code, not by this
        /// declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.IComPoint get_CenterPoint();
        
        /// <summary>
        /// A plain double travels by value. Any range check on the radius happens only in the
        /// native object, and a rejection there comes back as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_MajorRadius([System.Runtime.InteropServices.In()] double pVal);
        
        /// <summary>
        /// Getter paired with set_MajorRadius through the shared DISPID 11.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double get_MajorRadius();
        
        /// <summary>
        /// Sends an IComVector as an interface pointer under DISPID 12, which it shares with get_U.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_U([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComVector ppVal);
        
        /// <summary>
        /// Returns the DISPID 12 value as an IComVector wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.IComVector get_U();
        
        /// <summary>
        /// Sends an IComVector as an interface pointer under DISPID 13, which it shares with get_V.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_V([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComVector ppVal);
        
        /// <summary>
        /// Returns the DISPID 13 value as an IComVector wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.IComVector get_V();
        
        /// <summary>
        /// Same calling pattern as SetElement15, but with a declared size of 10 doubles. Passing a
        /// 15-element buffer here sends a different layout, so match each array to the method's
        /// declared size.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetElement10([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=10)] double[] Ele);
        
        /// <summary>
        /// Fills a caller-supplied array declared as 10 doubles. Allocate at least 10 elements. The
        /// buffer is not interchangeable with the 15-element form used by GetElement15.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetElement10([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=10)] double[] Ele);
        
        /// <summary>
        /// Computed on the native side and returned as a fresh IComVector wrapper. This is a method
        /// with no setter, not a property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern EspritGeometryBase.IComVector Normal();
        
        /// <summary>
        /// Compares this object with another IComEllipse. The tolerance used for the comparison
        /// lives entirely in the native implementation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsCoincident([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComEllipse pCircle);
        
        /// <summary>
        /// Sets the second radius, sharing DISPID 18 with get_MinorRadius. Its ordering relative to
        /// MajorRadius is not enforced by this declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void set_MinorRadius([System.Runtime.InteropServices.In()] double pVal);
        
        /// <summary>
        /// Getter paired with set_MinorRadius through the shared DISPID 18.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double get_MinorRadius();
        
        /// <summary>
        /// Returns a bool and also hands back an IComCircle through the out parameter. Check the
        /// bool before using ppCircle, because the out value is only meaningful when the native
        /// side fills it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsCircle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out EspritGeometryBase.IComCircle ppCircle);
        
        /// <summary>
        /// Passes a managed Array by reference, so the native side may replace the array the
        /// caller's variable points to. It is the variable-length counterpart of the fixed-size
        /// SetElement methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetElements([System.Runtime.InteropServices.In()] ref System.Array Doubles);
        
        /// <summary>
        /// Returns the element data as a managed Array whose length and element type come from the
        /// native object. Callers must inspect the array rather than assume 10 or 15 entries.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Array GetElements();
        
        /// <summary>
        /// Explicit implementation used when the object is reached through a ComGeoBase reference.
        /// The runtime routes the call through that interface's own slot on the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void EspritGeometryBase.ComGeoBase.AssignFrom([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);
        
        /// <summary>
        /// Reached only through a ComGeoBase reference. Like the public Clone, it returns an
        /// IDispatch wrapper that callers must cast.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern object EspritGeometryBase.ComGeoBase.Clone();
        
        /// <summary>
        /// Property form of get_Type, seen only through ComGeoBase. Only the getter is declared, so
        /// assigning Type through that interface does not compile.
        /// </summary>
        extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Property form of the EventsEnabled accessors for callers holding a ComGeoBase reference.
        /// Both accessors are forwarded to the native object.
        /// </summary>
        extern bool EspritGeometryBase.ComGeoBase.EventsEnabled {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The In attribute on the setter's implicit value parameter marks the bool as
            // input-only for the marshaller.
            [param: System.Runtime.InteropServices.In()]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
        
        /// <summary>
        /// ComGeoBase view of GetElement15, with the same 15-double buffer requirement. FHidden is
        /// repeated so the member stays hidden through this interface too.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.ComGeoBase.GetElement15([System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// ComGeoBase view of SetElement15, with the same 15-double declared size.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern void EspritGeometryBase.ComGeoBase.SetElement15([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);
        
        /// <summary>
        /// Third Clone entry point, for callers holding an IClone reference. Its return value is
        /// handled the same way as the public Clone.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern object EspritConstants.IClone.Clone();
        
        /// <summary>
        /// Renders the object into the given IDisplayOutput. This public method satisfies IPlot,
        /// and IDisplay gets its own explicit Plot further down.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Plot([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        
        /// <summary>
        /// Clone as seen through an IManipulation reference. It is one of four Clone declarations
        /// on this class, each tied to a different interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        extern object EspritGeometryBase.IManipulation.Clone();
        
        /// <summary>
        /// Each transform below returns an IDispatch result as object and takes a Copy flag that is
        /// passed straight to the native object. Whatever the flag decides about copying versus
        /// changing in place is settled there, so check the returned object rather than assume this
        /// one changed.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object ManipulateByMatrix([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Takes the reference point as an IComPoint and the Copy flag, and returns the result as
        /// an IDispatch wrapper.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object SymmetryByPoint([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Same shape as SymmetryByPoint, but the reference is an IComLine.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object SymmetryByLine([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Takes an IComMatrix instead of a point or line, and otherwise follows the same
        /// object-returning pattern as the other transforms.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Mirror([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Unlike the transforms above, it has no Copy flag, so the only input is the matrix. The
        /// result still comes back as an IDispatch object.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object ProjectZ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        /// <summary>
        /// Same signature as ProjectZ. Any difference between the two lives only in the native
        /// code.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object ProjectW([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);
        
        /// <summary>
        /// The angle is passed in whatever unit the native object expects. The copy flag here is
        /// spelled fCopy but plays the same role as Copy elsewhere.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Rotate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [System.Runtime.InteropServices.In()] double Angle, [System.Runtime.InteropServices.In()] bool fCopy);
        
        /// <summary>
        /// Moves by an IComVector, with the usual Copy flag and an object result.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Translate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Uniform scale about an IComPoint by a single factor. A factor of zero or a negative
        /// factor is passed through unchanged for the native side to handle.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object Scale([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [System.Runtime.InteropServices.In()] double Factor, [System.Runtime.InteropServices.In()] bool Copy);
        
        /// <summary>
        /// Per-axis form of Scale, taking three independent factors. It has no Copy flag.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object ScaleXYZ([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [System.Runtime.InteropServices.In()] double FactorX, [System.Runtime.InteropServices.In()] double FactorY, [System.Runtime.InteropServices.In()] double FactorZ);
        
        /// <summary>
        /// IPersistStream member that writes the native class identifier into the out Guid.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        
        /// <summary>
        /// Declared void, so a failure HRESULT throws while any success code returns with no value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        /// <summary>
        /// Restores state from a COM IStream. The stream must be positioned where a matching Save
        /// began writing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL carried as int, so pass 0 for false and any nonzero value for
        /// true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [System.Runtime.InteropServices.In()] int fClearDirty);
        
        /// <summary>
        /// Reports an upper bound on the bytes Save would write, returned in a _ULARGE_INTEGER out
        /// structure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// Explicit Plot for callers holding an IDisplay reference. It is separate from the public
        /// Plot that serves IPlot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void EspritGraphicsIO.IDisplay.Plot([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);
        
        /// <summary>
        /// Takes an output target, a view matrix and two points named MinPt and MaxPt. Box3D omits
        /// the matrix, so only this form depends on a view transform.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Box2D([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// Three-argument box variant, with no view matrix.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Box3D([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);
        
        /// <summary>
        /// Returns a bool, unlike the two Box methods. The Completely flag is forwarded to the
        /// native side to choose its containment test.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool InBox([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [System.Runtime.InteropServices.In()] bool Completely);
        
        /// <summary>
        /// MASK128 is passed by reference with both In and Out, so its current value is read and
        /// the native result is copied back into the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Mask([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref EspritGraphicsIO.MASK128 pMask);
        
        /// <summary>
        /// The result is a SAFEARRAY of VT_RECORD elements marshalled as DIGITIZEITEM records, so
        /// cast the returned Array's elements to that struct. MaxDistance is forwarded as given,
        /// and the array's length is set by the native side.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Array DigitizeAllPoints([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [System.Runtime.InteropServices.In()] double MaxDistance);
    }
}
#pragma warning restore 1591
