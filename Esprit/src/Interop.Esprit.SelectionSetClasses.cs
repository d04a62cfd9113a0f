/*
 * Declares managed wrappers for two COM classes: a selection set that holds graphic items and
 * applies geometry edits to them, and a collection of selection sets keyed by name. ComImport
 * tells the runtime to build each instance around a COM object, and every extern method is
 * InternalCall, so no method has a managed body: the runtime forwards each call to the COM object
 * and turns a failing HRESULT into a managed exception. SelectionSetsClass.Add returns a
 * SelectionSet, whose members appear on SelectionSetClass. Both classes enumerate through a
 * DISPID_NEWENUM getter, so foreach works on either.
 */
namespace Esprit {


    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.Guid("FC70CF5B-296B-4F6D-82E7-F2503A91DF10")]
    [global::System.Runtime.InteropServices.ComSourceInterfaces("Esprit._ISelectionSetEvents\0\0")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImport()]
    public partial class SelectionSetClass : ISelectionSet, SelectionSet, _ISelectionSetEvents_Event, IGroup, global::System.Collections.IEnumerable {
    
        /// <summary>
        /// DispId 1 gives the dispatch number that late-bound callers use. Item is marshaled as a
        /// VARIANT, so any value that can go into a VARIANT can be passed. DigitizeInformation is
        /// [Optional], so a C# caller may leave it out; the compiler then passes Type.Missing,
        /// which reaches COM as a "parameter not found" VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Item, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object DigitizeInformation);
        
        /// <summary>
        /// vIndex is sent as a VARIANT, not a typed integer, so its accepted forms are set by the
        /// COM object. A managed int is boxed into a VT_I4 VARIANT on the way across.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(2)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// Takes no arguments and returns nothing. Any failure comes back only as an exception
        /// raised from the COM HRESULT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Uses dispatch number 5. Dispatch number 4 is not used by any member of this class.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteAll();
        
        /// <summary>
        /// Item is marshaled as an IDispatch pointer, unlike Add, which takes a VARIANT. The
        /// argument must therefore be a COM object, or a COM-visible managed object, that exposes
        /// IDispatch. A plain value such as a number or string cannot be marshaled here and fails
        /// on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(6)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int IndexOf([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
        
        /// <summary>
        /// Uses the same IDispatch marshaling as IndexOf, so the same rule on argument types
        /// applies. The COM boolean result is converted to a managed bool.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(7)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Contains([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
        
        /// <summary>
        /// Dispatch number -4 is DISPID_NEWENUM, which late-bound clients use to get an enumerator.
        /// The custom marshaler wraps the COM IEnumVARIANT in a managed IEnumerator, so foreach
        /// over this set works. Each element comes back as object, so callers must cast it to the
        /// interface they need.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Uses dispatch number 22, which places it outside the numbering run of the other
        /// collection members.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(22)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoveAll();
        
        /// <summary>
        /// TypeLibFunc 64 is the FHidden flag, so type-library browsers hide this method. The
        /// result is returned through an out parameter of the MASK128 struct, and the caller gets a
        /// filled copy after the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(51)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DigitizeMASK128(out global::EspritGraphicsIO.MASK128 pVal);
        
        /// <summary>
        /// Also flagged hidden through TypeLibFunc 64. It takes no arguments and returns nothing,
        /// so its effect shows only in the COM object's state or in events it raises.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(52)]
        [global::System.Runtime.InteropServices.TypeLibFunc(((short)(64)))]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void FireOnAbort();
        
        /// <summary>
        /// The offsets X, Y and Z are passed as plain doubles. NumberOfCopies is an optional
        /// VARIANT; if it is left out in C#, Type.Missing is sent, and the COM object decides what
        /// the default is.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(25)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Translate([global::System.Runtime.InteropServices.In()] double X, [global::System.Runtime.InteropServices.In()] double Y, [global::System.Runtime.InteropServices.In()] double Z, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object NumberOfCopies);
        
        /// <summary>
        /// AroundObj is marshaled as an IGraphicObject interface pointer, so it must be a
        /// COM-backed graphic object. Angle is passed through unchanged as a double, and the units
        /// it is read in are set on the COM side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(26)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Rotate([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.IGraphicObject AroundObj, [global::System.Runtime.InteropServices.In()] double Angle, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object NumberOfCopies);
        
        /// <summary>
        /// ThruObj goes across as an IGraphicObject pointer, and SameFeatureDirection as a COM
        /// boolean. CreateCopy is an optional VARIANT, so it can be left out in C#.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(27)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Symmetry([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.IGraphicObject ThruObj, [global::System.Runtime.InteropServices.In()] bool SameFeatureDirection, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Unlike Translate and Mirror, CreateCopy here has no [Optional] attribute. A C# caller
        /// must therefore supply it explicitly, either as a value or as Type.Missing.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(28)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ScaleUniform([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.IGraphicObject CenterPoint, double Factor, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Takes a separate factor for each axis, with the centre given as an IGraphicObject
        /// pointer. As in ScaleUniform, CreateCopy is not marked optional and must always be
        /// passed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(29)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ScaleByAxis([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.IGraphicObject CenterPoint, double XFactor, double YFactor, double ZFactor, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// MirrorPlane is a Plane interface, not an IGraphicObject as in Symmetry. CreateCopy is
        /// optional here.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(30)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Mirror([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.Plane MirrorPlane, [global::System.Runtime.InteropServices.In()] bool SameFeatureDirection, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// ProjectionPlane is an input Plane pointer. CreateCopy is a required VARIANT, because it
        /// lacks the [Optional] attribute.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(31)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ProjectVertical([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.Plane ProjectionPlane, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Has the same signature shape as ProjectVertical. Its parameters carry no [In]
        /// attributes, but the marshaling is the same, since all of them are passed by value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(32)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ProjectNormal([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.Plane ProjectionPlane, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Color carries the stdole OLE_COLOR alias and is passed as an unsigned 32-bit value.
        /// CreateCopy is a required VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(33)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ChangeColor([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint Color, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// LineType is an espLineType enum value, passed across as its underlying integer.
        /// CreateCopy must be supplied by the caller.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(34)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ChangeLineType(global::EspritConstants.espLineType LineType, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Layer is marshaled as a COM interface pointer, so it must be a Layer object obtained
        /// from the COM side. CreateCopy is required.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(35)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ChangeLayer([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.Layer Layer, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// LineWeight is sent as the integer value of the espLineWeight enum. CreateCopy is
        /// required.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(36)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ChangeLineWeight(global::EspritConstants.espLineWeight LineWeight, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Takes exactly three doubles and has neither a copy flag nor a copy count.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(37)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Extrude([global::System.Runtime.InteropServices.In()] double X, [global::System.Runtime.InteropServices.In()] double Y, [global::System.Runtime.InteropServices.In()] double Z);
        
        /// <summary>
        /// The only argument is the CreateCopy VARIANT, and it is not optional.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(38)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Reverse([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// The three booleans and the espWireFrameElementType value are sent as given; Tolerance
        /// and MinimumFaceAngle are plain doubles. No argument is optional, so all six must be
        /// supplied.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(39)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Smash([global::System.Runtime.InteropServices.In()] bool CreateWireFrame, [global::System.Runtime.InteropServices.In()] bool CreateSurfaces, [global::System.Runtime.InteropServices.In()] bool CreateSTL, [global::System.Runtime.InteropServices.In()] global::EspritConstants.espWireFrameElementType Wireframe, [global::System.Runtime.InteropServices.In()] double Tolerance, [global::System.Runtime.InteropServices.In()] double MinimumFaceAngle);
        
        /// <summary>
        /// Side and LookAhead are enum values passed as integers. CreateCopy is the only optional
        /// argument.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(40)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Offset([global::System.Runtime.InteropServices.In()] double Distance, [global::System.Runtime.InteropServices.In()] global::EspritConstants.espOffsetSide Side, [global::System.Runtime.InteropServices.In()] bool ToolBlend, [global::System.Runtime.InteropServices.In()] global::EspritConstants.espLookAheadMode LookAhead, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Takes two diameters and an espOffsetSide value, all required. It returns nothing, so any
        /// output appears only through the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(41)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RestMaterial([global::System.Runtime.InteropServices.In()] double RoughCutterDiameter, [global::System.Runtime.InteropServices.In()] double FinishCutterDiameter, [global::System.Runtime.InteropServices.In()] global::EspritConstants.espOffsetSide Side);
        
        /// <summary>
        /// Degree is declared as a double rather than an integer, so it reaches COM as a
        /// floating-point value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(42)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void OptimizeCurve([global::System.Runtime.InteropServices.In()] double Tolerance, [global::System.Runtime.InteropServices.In()] double Degree);
        
        /// <summary>
        /// UDegree and VDegree are doubles, just as Degree is in OptimizeCurve.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(43)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void OptimizeSurface([global::System.Runtime.InteropServices.In()] double Tolerance, [global::System.Runtime.InteropServices.In()] double UDegree, [global::System.Runtime.InteropServices.In()] double VDegree);
        
        /// <summary>
        /// MinSegLength lacks the [In] attribute that the other arguments have. This changes
        /// nothing, because it is a by-value double. Type selects the approximation mode through
        /// the espCurveApproximationType enum.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(44)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CurveApproximation([global::System.Runtime.InteropServices.In()] global::EspritConstants.espCurveApproximationType Type, [global::System.Runtime.InteropServices.In()] double Tolerance, [global::System.Runtime.InteropServices.In()] double MaxRadius, [global::System.Runtime.InteropServices.In()] double MinRadius, double MinSegLength, [global::System.Runtime.InteropServices.In()] double MinArcLength);
        
        /// <summary>
        /// pIPlane is an input Plane pointer, and Mode is an espAlignPlaneMode enum value.
        /// vNumberOfCopies is an optional VARIANT, named differently from the NumberOfCopies
        /// argument of Translate and Rotate.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(45)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AlignPlane([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.Plane pIPlane, [global::System.Runtime.InteropServices.In()] global::EspritConstants.espAlignPlaneMode Mode, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vNumberOfCopies);
        
        /// <summary>
        /// Destination is a WorkCoordinate interface pointer. CreateCopy can be left out in C#.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(46)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WorkCoordinate([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::Esprit.WorkCoordinate Destination, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CreateCopy);
        
        /// <summary>
        /// Unlike WorkCoordinate, this method takes no destination and no copy argument.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(47)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WorkCoordinateAll();
        
        /// <summary>
        /// Uses dispatch number 48. It is separate from DeleteAll, which uses dispatch number 5.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(48)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Delete();
        
        /// <summary>
        /// Explicit implementation of IGroup.Add. It runs only when the object is called through an
        /// IGroup reference, and the runtime routes that call through the IGroup interface on the
        /// COM object. It has no DispId, because binding goes through that interface's own layout.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::Esprit.IGroup.Add([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Item, [global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object DigitizeInformation);
        
        /// <summary>
        /// Explicit IGroup member with the same VARIANT marshaling for vIndex as the public Remove.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::Esprit.IGroup.Remove([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// Reached only through an IGroup reference. A direct call on the class uses the public
        /// Clear instead.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::Esprit.IGroup.Clear();
        
        /// <summary>
        /// Explicit IGroup counterpart of the public DeleteAll, forwarded through the IGroup
        /// interface.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void global::Esprit.IGroup.DeleteAll();
        
        /// <summary>
        /// Keeps the IDispatch marshaling of the public IndexOf, so the same restriction on
        /// argument types applies when calling through IGroup.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int global::Esprit.IGroup.IndexOf([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
        
        /// <summary>
        /// Explicit IGroup version of Contains. Its argument is marshaled as IDispatch and its
        /// result is converted to bool.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool global::Esprit.IGroup.Contains([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Item);
    }

    [global::System.Runtime.InteropServices.Guid("64EE0A47-B61F-4FDE-B538-3EF0C2753A4B")]
    [global::System.Runtime.InteropServices.TypeLibType((short)2)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImport()]
    public partial class SelectionSetsClass : ISelectionSets, SelectionSets, global::System.Collections.IEnumerable {
        
        /// <summary>
        /// Name is marshaled as a BSTR. The returned SelectionSet is an interface pointer wrapped
        /// by the runtime, so later calls on it go to the same COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::Esprit.SelectionSet Add([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Index is a VARIANT, so a caller can pass any value that fits a VARIANT. Which kinds are
        /// accepted is decided by the COM object. Dispatch number 2 is not used by this class.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Dispatch number -4 is DISPID_NEWENUM, and the custom marshaler adapts the COM
        /// IEnumVARIANT to IEnumerator, so foreach works. Each element arrives as object and must
        /// be cast, for example to SelectionSet.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();
    }
}
