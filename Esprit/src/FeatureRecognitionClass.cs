/*
 * Wraps a COM class in a .NET runtime-callable wrapper. Every method is an extern InternalCall
 * stub, so the CLR forwards each call to the native object registered under the class Guid, and no
 * managed logic runs here. Callers pass geometry either as a SelectionSet or, in the overloads
 * whose names end in a digit, as a SAFEARRAY of objects, together with planes, enum options and
 * numeric settings. Results come back as SAFEARRAYs of IGraphicObject, as a single IGraphicObject
 * or Curve, or as a bool. Many methods also return a ComFaults object through an out parameter.
 * This code keeps no managed state and requires no call order.
 */
namespace Esprit
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using EspritComBase;
    using EspritConstants;
    using EspritFeatures;

    /// <summary>
    /// ComImport combined with FCanCreate means that `new FeatureRecognitionClass()` asks COM to
    /// create the object registered under this Guid, so the Guid must match a registered class or
    /// creation fails. ClassInterfaceType.None generates no class interface, so the members are
    /// reached through IFeatureRecognition and FeatureRecognition.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("B0762144-E4B4-4D02-8830-523D9E99F19A")]
    public class FeatureRecognitionClass : IFeatureRecognition, FeatureRecognition
    {
        /// <summary>
        /// Each DispId is the identifier that late-bound IDispatch callers use. The values run from
        /// 1 to 33, written in a mix of hex and decimal: 0x10 is 16, 20 sits between 0x13 (19) and
        /// 0x15 (21), and 30 equals 0x1e. Renumbering any of them breaks those callers. The return
        /// attribute unmarshals a SAFEARRAY of IDispatch pointers into a managed Array whose
        /// elements are typed as IGraphicObject.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePartProfileShadow([In, MarshalAs(UnmanagedType.Interface)] SelectionSet Elements, [In, MarshalAs(UnmanagedType.Interface)] Plane Plane, [In] espGraphicObjectReturnType RetType);
        /// <summary>
        /// Takes the same three inputs as CreatePartProfileShadow plus the SplitPart flag, and
        /// returns the same kind of IGraphicObject array.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePartProfileCrossSection([In, MarshalAs(UnmanagedType.Interface)] SelectionSet Elements, [In, MarshalAs(UnmanagedType.Interface)] Plane Plane, [In] espGraphicObjectReturnType RetType, [In] bool SplitPart);
        /// <summary>
        /// Body and Plane are optional object parameters marshaled as VARIANTs
        /// (UnmanagedType.Struct), so a caller may omit either or both. Boundary and Type are
        /// always required.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePocketFeatures([In, MarshalAs(UnmanagedType.Interface)] SelectionSet Boundary, [In] espPocketType Type, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Body, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Plane);
        /// <summary>
        /// Planes is a ref Array marked [In]. The SAFEARRAY is passed by reference, but marshaling
        /// is limited to the inbound direction.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateHoleFeatures([In, MarshalAs(UnmanagedType.Interface)] SelectionSet SelectionSet, [In] ref Array Planes);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateFaceProfileFeatures([In, MarshalAs(UnmanagedType.Interface)] SelectionSet SelectionSet, [In] ref Array Planes);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateAutoChains([In, MarshalAs(UnmanagedType.Interface)] SelectionSet GraphicObjects);
        /// <summary>
        /// pTech is passed as a bare IDispatch with no declared interface type, so any automation
        /// object compiles here. Whether the object fits is decided only by the native side.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateDraftFeatures([In, MarshalAs(UnmanagedType.Interface)] SelectionSet GraphicObjects, [In, MarshalAs(UnmanagedType.IDispatch)] object pTech);
        /// <summary>
        /// The overloads with DispIds 8 to 14 mirror DispIds 1 to 7 one for one, but take the input
        /// objects as a ref Array instead of a SelectionSet. For example, CreatePartProfileShadow1
        /// (8) pairs with CreatePartProfileShadow (1), and CreateDraftFeatures1 (14) pairs with
        /// CreateDraftFeatures (7).
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePartProfileShadow1([In] ref Array ObjectArray, [In, MarshalAs(UnmanagedType.Interface)] Plane Plane, [In] espGraphicObjectReturnType RetType);
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePartProfileCrossSection1([In] ref Array ObjectArray, [In, MarshalAs(UnmanagedType.Interface)] Plane Plane, [In] espGraphicObjectReturnType RetType, [In] bool SplitPart);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePocketFeatures1([In] ref Array ObjectArray, [In] espPocketType Type, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Body, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Plane);
        /// <summary>
        /// Both arrays are by-reference SAFEARRAYs marked [In]. ObjectArray replaces the
        /// SelectionSet used by CreateHoleFeatures, while Planes keeps the same form as in that
        /// method.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateHoleFeatures1([In] ref Array ObjectArray, [In] ref Array Planes);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateFaceProfileFeatures1([In] ref Array ObjectArray, [In] ref Array Planes);
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateAutoChains1([In] ref Array ObjectArray);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateDraftFeatures1([In] ref Array ObjectArray, [In, MarshalAs(UnmanagedType.IDispatch)] object pTech);
        /// <summary>
        /// Identical to CreateDraftFeatures1 except for the out ComFaults parameter. The native
        /// call fills that parameter alongside the returned array, so callers must supply a
        /// variable for it.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateDraftFeatures2([In] ref Array ObjectArray, [In, MarshalAs(UnmanagedType.IDispatch)] object pTech, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Returns one IGraphicObject marshaled as an interface pointer rather than an array.
        /// LowerChain and UpperChain are untyped IDispatch objects. SyncGeometry is an inbound
        /// by-reference SAFEARRAY, and Side selects an espOffsetSide value.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateRuledFeatureFromTwoChains([In, MarshalAs(UnmanagedType.IDispatch)] object LowerChain, [In, MarshalAs(UnmanagedType.IDispatch)] object UpperChain, [In] ref Array SyncGeometry, [In] espOffsetSide Side, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Builds a single IGraphicObject from a FacesArray plus one LowerElement, using the same
        /// Side and out ComFaults pattern as CreateRuledFeatureFromTwoChains.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateRuledFeatureFromFaces([In] ref Array FacesArray, [In, MarshalAs(UnmanagedType.IDispatch)] object LowerElement, [In] espOffsetSide Side, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// TypeLibFunc 0x40 is TypeLibFuncFlags.FHidden, so this member is marked hidden in the
        /// type library. It takes four separate edge arrays, and unlike the knitted-surface calls
        /// that follow, it has no tolerance, no border-connection argument and no ComFaults output.
        /// </summary>
        [DispId(0x12), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateKnittedSurface([In] ref Array FacesArray, [In] ref Array Edges1Array, [In] ref Array Edges2Array, [In] ref Array Edges3Array, [In] ref Array Edges4Array);
        /// <summary>
        /// The four-border variant. Alongside the face, vertex and border-point arrays, it takes
        /// Tolerance, SmoothSurface, edgeSynchronization, maximumTangencyDeviation and an
        /// espBorderConnection, and it reports problems through ComFaults.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateKnittedSurface4Borders([In] ref Array FacesArray, [In] ref Array VerticesArray, [In] ref Array borderPointsArray, [In] double Tolerance, [In] bool SmoothSurface, [In] bool edgeSynchronization, [In] double maximumTangencyDeviation, [In] espBorderConnection borderConnection, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Matches CreateKnittedSurface4Borders but drops the edgeSynchronization and
        /// maximumTangencyDeviation arguments, keeping Tolerance, SmoothSurface and
        /// borderConnection.
        /// </summary>
        [DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateKnittedSurface3Borders([In] ref Array FacesArray, [In] ref Array VerticesArray, [In] ref Array borderPointsArray, [In] double Tolerance, [In] bool SmoothSurface, [In] espBorderConnection borderConnection, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Extends the four-border argument list with an espStartEndContinuity value, placed
        /// between SmoothSurface and edgeSynchronization.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateKnittedSurfaceClosedSurface([In] ref Array FacesArray, [In] ref Array VerticesArray, [In] ref Array borderPointsArray, [In] double Tolerance, [In] bool SmoothSurface, [In] espStartEndContinuity continuity, [In] bool edgeSynchronization, [In] double maximumTangencyDeviation, [In] espBorderConnection borderConnection, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Has no VerticesArray. Instead it takes a single vertex object plus explicit pointX,
        /// pointY and pointZ coordinates alongside the faces and border points.
        /// </summary>
        [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGraphicObject CreateKnittedSurfaceRadialSurface([In] ref Array FacesArray, [In] ref Array borderPointsArray, [In, MarshalAs(UnmanagedType.IDispatch)] object vertex, [In] double pointX, [In] double pointY, [In] double pointZ, [In] double Tolerance, [In] bool SmoothSurface, [In] espBorderConnection borderConnection, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Returns a Curve rather than an IGraphicObject. The out ComFaults parameter comes before
        /// the two optional VARIANT directions, so positional callers must pass Faults before
        /// either direction and may omit both directions.
        /// </summary>
        [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Curve CreateProjectedCurve([In, MarshalAs(UnmanagedType.Interface)] IGraphicObject pElement1, [In, MarshalAs(UnmanagedType.Interface)] IGraphicObject pElement2, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Direction1, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Direction2);
        /// <summary>
        /// Takes only an object array, with no pocket type, body or plane, unlike
        /// CreatePocketFeatures1.
        /// </summary>
        [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreatePocketFeatures2([In] ref Array ObjectArray);
        /// <summary>
        /// Unlike the feature methods, the return value has no SafeArray MarshalAs, so the managed
        /// Array takes its element type from whatever SAFEARRAY the native side returns. The six
        /// trailing VARIANTs are optional, so the minimum call passes pElement,
        /// ParametricDirection, CurvePositionPercent and Faults.
        /// </summary>
        [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern Array CreateSurfaceCurveByParametric([In, MarshalAs(UnmanagedType.IDispatch)] object pElement, [In] espParametricCuttingDirection ParametricDirection, [In] double CurvePositionPercent, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CurveOffsetDistance, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OppositeOfSurfaceNormal, [In, Optional, MarshalAs(UnmanagedType.Struct)] object InLineAngle, [In, Optional, MarshalAs(UnmanagedType.Struct)] object CrossAngle, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Tolerance, [In, Optional, MarshalAs(UnmanagedType.Struct)] object vMinimizeRotation);
        /// <summary>
        /// The start and end of the path are each given as a pair of untyped objects: Point1Object
        /// with Digi1Object, and Point2Object with Digi2Object. All four, plus pElement, go to the
        /// native side as bare IDispatch.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern Array CreateSurfaceCurveByShortestPath([In, MarshalAs(UnmanagedType.IDispatch)] object pElement, [In, MarshalAs(UnmanagedType.IDispatch)] object Point1Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Digi1Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Point2Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Digi2Object, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// Faces is an inbound by-reference SAFEARRAY and DraftAngle is a plain double. The
        /// returned Array is marshaled without a declared element type, as in
        /// CreateSurfaceCurveByParametric.
        /// </summary>
        [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern Array CreateSurfaceCurveByDraftAngle([In] ref Array Faces, [In] double DraftAngle, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        [DispId(0x1c), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern Array CreateSurfaceCurveByPlaneIntersect([In] ref Array Faces, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        /// <summary>
        /// All three doubles, PartTolerance, ArcApproximation and eAngle, are passed through
        /// unchanged. The three enum arguments select the profile type, the return type and the
        /// profile location.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(IGraphicObject))]
        public virtual extern Array CreateTurningProfile([In, MarshalAs(UnmanagedType.Interface)] SelectionSet SelectionSet, [In, MarshalAs(UnmanagedType.Interface)] Plane Plane, [In] espTurningProfileType eProfileType, [In] espGraphicObjectReturnType RetType, [In] espTurningProfileLocationType eLocationType, [In] double PartTolerance, [In] double ArcApproximation, [In] double eAngle);
        /// <summary>
        /// The four Split methods reuse the required argument lists of the four
        /// CreateSurfaceCurveBy methods (Parametric without its optional tail) but return a bool
        /// instead of an array.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SplitByParametric([In, MarshalAs(UnmanagedType.IDispatch)] object pElement, [In] espParametricCuttingDirection ParametricDirection, [In] double CurvePositionPercent, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SplitByShortestPath([In, MarshalAs(UnmanagedType.IDispatch)] object pElement, [In, MarshalAs(UnmanagedType.IDispatch)] object Point1Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Digi1Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Point2Object, [In, MarshalAs(UnmanagedType.IDispatch)] object Digi2Object, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SplitByDraftAngle([In] ref Array Faces, [In] double DraftAngle, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
        [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SplitByPlaneIntersect([In] ref Array Faces, [MarshalAs(UnmanagedType.Interface)] out ComFaults Faults);
    }
}
