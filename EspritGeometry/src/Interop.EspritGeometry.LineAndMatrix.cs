/*
 * Declares two COM-imported classes, ComLineClass and ComMatrixClass. Creating either with new
 * asks COM to make the native object registered under the class's GuidAttribute, and TypeLibType 2
 * (TypeLibTypeFlags.FCanCreate) marks both as creatable. Every member is extern with InternalCall,
 * so the runtime forwards each call to the native object through the interface that declares it,
 * and no managed code runs. Numbers cross either as fixed-length double arrays or as SAFEARRAYs,
 * and geometry crosses as interface pointers. The line's transform, display and digitize members
 * take an IComMatrix, which ties the two classes together. Both classes persist through
 * IPersistStream and name _IOnModifyEvent as their event source.
 */
namespace EspritGeometry
{

  [global::System.Runtime.InteropServices.ComImportAttribute()]
  [global::System.Runtime.InteropServices.GuidAttribute("4EA47C9F-7617-4B0C-B05D-20EF21FADFBA")]
  [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
  [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0" +
    ", Culture=neutral, PublicKeyToken=null\0\0")]
  [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
  public partial class ComLineClass : EspritGeometryBase.IComLine, ComLine, _IOnModifyEvent_Event, EspritGeometryBase.ComGeoBase, EspritConstants.IClone, EspritGeometryBase.IManipulation, IPersistStream, EspritGraphicsIO.IDisplay, EspritGraphicsIO.IDigitize
  {

    /// <summary>
    /// The parameter is the shared geometry base interface, so the signature accepts any geometry
    /// element and not only a line. How a different element type is handled is decided by the
    /// native object. A failing HRESULT is turned into a COMException by the standard interop
    /// rules.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(1)]
    public virtual extern void AssignFrom([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

    /// <summary>
    /// The copy comes back as a late-bound IDispatch object typed as object. Cast it to the
    /// interface you need before using it. On a COM object that cast performs QueryInterface, and
    /// it throws InvalidCastException if the native object lacks the interface.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(2)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Clone();

    /// <summary>
    /// Only a getter exists, so the element kind is always reported by the native object and cannot
    /// be assigned from managed code.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(3)]
    public virtual extern EspritGeometryBase.geoElementType Type {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(3)]
      get;
    }

    /// <summary>
    /// Both accessors carry dispatch id 4, the usual COM pairing of a property put and get under
    /// one id. Late-bound callers reach the property by that number rather than by its name.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(4)]
    public virtual extern bool EventsEnabled {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(4)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(4)]
      get;
    }

    /// <summary>
    /// The caller must allocate a double[15] before the call. double is blittable, so the
    /// marshaller passes the managed array's own storage and the native side writes the values
    /// straight into it. TypeLibFunc 64 is TypeLibFuncFlags.FHidden: the method is hidden from
    /// type-library browsers but remains callable.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(5)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    public virtual extern void GetElement15([global::System.Runtime.InteropServices.OutAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// This is the reverse direction of GetElement15. The native side reads a fixed count of 15
    /// doubles from the array, so pass an array holding every value. An array filled by
    /// GetElement15 has exactly the shape this method expects.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(6)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    public virtual extern void SetElement15([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// Both accessors pass the point as a plain COM interface pointer (MarshalAs Interface) rather
    /// than IDispatch. The getter's result is therefore usable as IComPoint without a cast, unlike
    /// the results of Clone and the transforms.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(10)]
    public virtual extern EspritGeometryBase.IComPoint Point {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(10)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(10)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// Uses the same interface-pointer marshalling as Point. The getter yields an IComVector
    /// directly, and the setter accepts any object that exposes that interface.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(11)]
    public virtual extern EspritGeometryBase.IComVector Vector {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(11)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(11)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// This is the six-value counterpart of SetElement15. The native side reads a fixed six
    /// doubles, so the array must hold at least that many. Its dispatch id comes before
    /// GetElement6's, the reverse of the 15-value pair, which matters only to callers binding by
    /// id.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(12)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    public virtual extern void SetElement6([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=6)] double[] Ele);

    /// <summary>
    /// Fills a caller-allocated array of six doubles in place. Like the other fixed-size element
    /// methods, it is flagged hidden but is still an ordinary call from C#.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(13)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    public virtual extern void GetElement6([global::System.Runtime.InteropServices.OutAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=6)] double[] Ele);

    /// <summary>
    /// The comparison with the other line runs entirely on the native side, and only the boolean
    /// outcome returns. A failing HRESULT surfaces as an exception, not as false, so callers cannot
    /// treat false as meaning that an error occurred.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(14)]
    public virtual extern bool IsCoincident([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine pLine);

    /// <summary>
    /// This is the variable-length alternative to the fixed-size setters. System.Array marshals as
    /// a SAFEARRAY passed by reference. The In attribute stops any change the callee makes to the
    /// array reference from being copied back to the caller's variable. The required length and
    /// element type are set natively.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(15)]
    public virtual extern void SetElements([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array @Doubles);

    /// <summary>
    /// The result is a SAFEARRAY turned into a System.Array. Its length and lower bound come from
    /// the native array, so read it with GetLowerBound and GetUpperBound instead of assuming
    /// zero-based indexing.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(16)]
    public virtual extern global::System.Array GetElements();

    /// <summary>
    /// This is the explicit implementation used when the caller holds only a ComGeoBase reference.
    /// The call is forwarded through the native object's ComGeoBase interface rather than through
    /// IComLine, so generic geometry code reaches it without knowing it holds a line.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    extern void EspritGeometryBase.ComGeoBase.AssignFrom([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.ComGeoBase pGeoBase);

    /// <summary>
    /// Clone is declared once publicly and again for ComGeoBase, IClone and IManipulation. Each
    /// declaration routes through its own interface on the same native object, and every form
    /// returns an IDispatch object.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    extern object EspritGeometryBase.ComGeoBase.Clone();

    /// <summary>
    /// This is the read-only element kind reached through the base interface. There is no setter
    /// here either, so a cast to ComGeoBase gains no write access.
    /// </summary>
    extern EspritGeometryBase.geoElementType EspritGeometryBase.ComGeoBase.Type {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      get;
    }

    /// <summary>
    /// Accessor order inside a C# property has no effect. The getter listed first here and the
    /// setter listed first on the public property map to the same COM get and put calls on the base
    /// interface.
    /// </summary>
    extern bool EspritGeometryBase.ComGeoBase.EventsEnabled {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      get;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      set;
    }

    /// <summary>
    /// Through the base interface, shared geometry code can read a line's 15 values into a
    /// caller-allocated array without referencing ComLineClass. The same fixed-count rule applies
    /// as for the public method.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    extern void EspritGeometryBase.ComGeoBase.GetElement15([global::System.Runtime.InteropServices.OutAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// This is the write side of the base-interface element transfer. It is paired with the
    /// GetElement15 above, and the supplied array must again hold all 15 values.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    extern void EspritGeometryBase.ComGeoBase.SetElement15([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=15)] double[] Ele);

    /// <summary>
    /// This form is reached when the line is held as an IClone. The result still has to be cast
    /// from object.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    extern object EspritConstants.IClone.Clone();

    /// <summary>
    /// Cloning through IManipulation puts Clone next to the transforms below, so code that works
    /// only with IManipulation can duplicate the element before transforming it.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    extern object EspritGeometryBase.IManipulation.Clone();

    /// <summary>
    /// This is the first of the IManipulation transforms. Each transform returns its result as an
    /// IDispatch object that the caller must cast, and each passes the Copy flag to the native side
    /// unchanged. Any IComMatrix is accepted, including a ComMatrixClass instance.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object ManipulateByMatrix([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// The mirroring centre is given as a point interface. The result follows the same
    /// object-and-cast pattern as ManipulateByMatrix.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object SymmetryByPoint([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint Point, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// This is the same operation as SymmetryByPoint, but the reference element is an IComLine,
    /// which can itself be a ComLineClass.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object SymmetryByLine([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// Unlike the two Symmetry methods, the reference is given as a matrix, so the mirror setup is
    /// built from a ComMatrix rather than from a point or line.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Mirror([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// Takes only a matrix and no Copy flag, so the caller has no switch for this call. The result
    /// still arrives as object.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object ProjectZ([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

    /// <summary>
    /// Has the same shape as ProjectZ, with one matrix argument and an object result that must be
    /// cast.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object ProjectW([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix Matrix);

    /// <summary>
    /// The axis is given as an IComLine and the amount as a double. The unit of the angle is not
    /// stated in the signature. The copy flag is named fCopy here but sits in the same final
    /// position as Copy in the other transforms.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Rotate([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine Line, [global::System.Runtime.InteropServices.InAttribute()] double Angle, [global::System.Runtime.InteropServices.InAttribute()] bool fCopy);

    /// <summary>
    /// The displacement is an IComVector, which could be taken from another line's Vector property.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Translate([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComVector Vector, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// Takes one factor applied about CenterPoint, plus the usual Copy flag in the last position.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Scale([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [global::System.Runtime.InteropServices.InAttribute()] double Factor, [global::System.Runtime.InteropServices.InAttribute()] bool Copy);

    /// <summary>
    /// Takes separate X, Y and Z factors about CenterPoint. Unlike Scale, it has no copy flag, so
    /// nothing in the signature selects between modes.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object ScaleXYZ([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint CenterPoint, [global::System.Runtime.InteropServices.InAttribute()] double FactorX, [global::System.Runtime.InteropServices.InAttribute()] double FactorY, [global::System.Runtime.InteropServices.InAttribute()] double FactorZ);

    /// <summary>
    /// This belongs to IPersistStream. It writes the class identifier into the out Guid, so a
    /// loader can create the right class before calling Load.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out System.Guid pClassID);

    /// <summary>
    /// Returns nothing to managed code. Only a failing HRESULT is visible, and it surfaces as an
    /// exception.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();

    /// <summary>
    /// Reads the object's data from the given IStream, starting at the stream's current seek
    /// position. Position the stream where Save began writing before calling this.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Load([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);

    /// <summary>
    /// fClearDirty is an int carrying a COM BOOL, so any nonzero value counts as true and zero as
    /// false. The data is written at the stream's current position.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Save([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [global::System.Runtime.InteropServices.InAttribute()] int fClearDirty);

    /// <summary>
    /// Reports, as a 64-bit unsigned _ULARGE_INTEGER, an upper bound on the bytes Save would write.
    /// This lets a caller size a stream before saving.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

    /// <summary>
    /// The parameter lacks an explicit In attribute, but interface parameters marshal as in-only by
    /// default. The output interface travels to the native side the same way as in Box2D.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Plot([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IPlot0000);

    /// <summary>
    /// The method returns void and every parameter is in-only. Any extent it produces can therefore
    /// reach the caller only through the objects passed in, such as MinPt, MaxPt or the display
    /// output. It takes a view matrix, which Box3D does not.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Box2D([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0000, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

    /// <summary>
    /// This is the three-dimensional form, without a view matrix. The same rule applies: results
    /// can only appear through the objects passed in.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Box3D([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0001, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt);

    /// <summary>
    /// Tests the element against the MinPt and MaxPt box under the view matrix and returns only a
    /// boolean. The Completely flag is passed through to select the kind of test natively.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern bool InBox([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.IDisplayOutput __MIDL__IDisplay0002, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pViewMatrix, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MinPt, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComPoint MaxPt, [global::System.Runtime.InteropServices.InAttribute()] bool Completely);

    /// <summary>
    /// MASK128 is a struct passed by ref with both In and Out. It is copied to the native side and
    /// copied back after the call, so the caller's variable holds whatever value the native code
    /// left in it.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Mask([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGraphicsIO.GraphicObjectMasks pMasks, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.OutAttribute()] ref EspritGraphicsIO.MASK128 pMask);

    /// <summary>
    /// The return is a SAFEARRAY of VT_RECORD elements typed as DIGITIZEITEM, so each element of
    /// the returned System.Array unboxes to a DIGITIZEITEM struct. MaxDistance and the two
    /// interfaces are passed unchanged.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=global::System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(EspritGraphicsIO.DIGITIZEITEM))]
    public virtual extern global::System.Array DigitizeAllPoints([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix, [global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComLine pILine, [global::System.Runtime.InteropServices.InAttribute()] double MaxDistance);
  }

  [global::System.Runtime.InteropServices.ComImportAttribute()]
  [global::System.Runtime.InteropServices.GuidAttribute("718EAAB3-AC68-4596-B482-FB545DEE2152")]
  [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
  [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
  [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("EspritGeometryBase._IOnModifyEvent, Interop.EspritGeometryBase, Version=2.0.0.0" +
    ", Culture=neutral, PublicKeyToken=null\0\0")]
  public partial class ComMatrixClass : EspritGeometryBase.IComMatrix, ComMatrix, _IOnModifyEvent_Event, EspritConstants.IClone, IPersistStream
  {

    /// <summary>
    /// Exposes P as an IComPoint interface pointer in both directions. The getter's result needs no
    /// cast.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(1)]
    public virtual extern EspritGeometryBase.IComPoint P {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(1)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(1)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// U, V and W share this pattern: an IComVector interface pointer for both set and get, with
    /// consecutive dispatch ids 2 to 4 after P's 1.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(2)]
    public virtual extern EspritGeometryBase.IComVector U {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(2)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(2)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    [global::System.Runtime.InteropServices.DispIdAttribute(3)]
    public virtual extern EspritGeometryBase.IComVector V {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(3)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(3)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// This is the last of the four component properties. Like U and V, it marshals as a plain
    /// interface pointer.
    /// </summary>
    [global::System.Runtime.InteropServices.DispIdAttribute(4)]
    public virtual extern EspritGeometryBase.IComVector W {
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(4)]
      [param: global::System.Runtime.InteropServices.InAttribute()]
      [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      set;
      [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
      [global::System.Runtime.InteropServices.DispIdAttribute(4)]
      [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
      get;
    }

    /// <summary>
    /// Unlike the line's AssignFrom, which accepts any ComGeoBase, this one is typed to IComMatrix.
    /// Only matrices pass the signature.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(5)]
    public virtual extern void AssignFrom([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] EspritGeometryBase.IComMatrix pIMatrix);

    /// <summary>
    /// Returns the matrix copy as IDispatch, so it must be cast to IComMatrix before use.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(6)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    public virtual extern object Clone();

    /// <summary>
    /// The return is marshalled as an interface pointer typed IComMatrix. The result is usable
    /// directly, without the cast that Clone requires.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(7)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
    public virtual extern EspritGeometryBase.IComMatrix Inverse();

    /// <summary>
    /// This is the matrix's fixed-size setter. The native side reads 12 doubles from the array, and
    /// the method is flagged hidden (FHidden) yet callable.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    [global::System.Runtime.InteropServices.DispIdAttribute(8)]
    public virtual extern void SetElement12([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=12)] double[] Ele);

    /// <summary>
    /// The caller allocates a double[12] first, and the native side writes the values into that
    /// storage in place.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
    [global::System.Runtime.InteropServices.DispIdAttribute(9)]
    public virtual extern void GetElement12([global::System.Runtime.InteropServices.OutAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.LPArray, SizeParamIndex=0, SizeConst=12)] double[] Ele);

    /// <summary>
    /// Takes a SAFEARRAY by reference, with the same In-only copy rule as the line's SetElements.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(10)]
    public virtual extern void SetElements([global::System.Runtime.InteropServices.InAttribute()] ref global::System.Array @Doubles);

    /// <summary>
    /// As with the line's GetElements, honour the returned array's own lower bound and length.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [global::System.Runtime.InteropServices.DispIdAttribute(11)]
    public virtual extern global::System.Array GetElements();

    /// <summary>
    /// This is reached when the matrix is held as an IClone, and it is routed through that
    /// interface on the native object.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
    extern object EspritConstants.IClone.Clone();

    /// <summary>
    /// For a save and restore cycle, call GetClassID and optionally GetSizeMax, then Save. Later,
    /// create the class by that identifier and call Load on a stream positioned at the saved data.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetClassID(out System.Guid pClassID);

    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void IsDirty();

    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Load([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);

    /// <summary>
    /// As in the line class, fClearDirty treats any nonzero int as true.
    /// </summary>
    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void Save([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [global::System.Runtime.InteropServices.InAttribute()] int fClearDirty);

    [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
    public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
  }
}
